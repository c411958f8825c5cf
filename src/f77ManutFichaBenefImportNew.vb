' Imports a semicolon-separated text file of benefit charges into beneficiary records for one
' payroll sheet ("folha") and competence month. The user enters the competence, which fills grid
' grCot from oParamCalculo, and marks exactly one sheet row with the picOk image. Then the user
' picks the file, and cmdImporta_Click copies the marked row into the vt* arrays at index 1 before
' calling sImporta. sImporta maps each line's columns through vEstrCmpImp, which Form_Load and
' cmdEstrutArqImp_Click fill from oBnfImpEstr, and validates the values. It finds the person
' (lCodPessoa) and dependent (iNroDependente), inserts or updates FICHAFINANC_DETALHE_BENEF, and
' for two import types also adds a FICHAFINANC_DETALHE_BENEF_CORE event. fProximoRegistro and
' sGeraTotEvBenef read these form-level values, and sGeraTotEvBenef also reads rsPri, so they give
' correct results only while sImporta is on a line.
Partial Class f77ManutFichaBenefImportNew
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' sImporta reads FileTitle through this field to name the log and the audit entry, while
    ''' cmdBusca_Click opens the dialog through CR77LibConfig.oCmdDialog. The names match the chosen
    ''' file only while both refer to the same dialog object.
    ''' </summary>
    Dim oCmDialog As ClsCommonDialog = CR77LibConfig.oCmdDialog

    ''' <summary>
    ''' Holds the ficha financeira header/detail row found for the current import line. Its type,
    ''' secondary type, competence, start date, characteristic and rubric values are copied into the
    ''' inserts and updates. sGeraTotEvBenef reads it, so it must already be positioned by sImporta
    ''' when that method runs.
    ''' </summary>
    Dim rsPri As ADODB.Recordset
    ''' <summary>
    ''' Reused in sImporta, first for the DEPENDENTE lookup and then for the existing
    ''' FICHAFINANC_DETALHE_BENEF row. It is closed before each new query, and the update branch
    ''' reads finValorMonetario from the second query.
    ''' </summary>
    Dim rsAux As ADODB.Recordset

    ''' <summary>
    ''' Person code for the current import line. It is passed to the CPF lookup in sImporta, and
    ''' every later query for that line filters on it, including those built by fProximoRegistro and
    ''' sGeraTotEvBenef.
    ''' </summary>
    Dim lCodPessoa As Integer
    ''' <summary>
    ''' Zero when the beneficiary columns of a line repeat the holder's name, CPF and birth date.
    ''' Otherwise it is depNroDepend from DEPENDENTE. It is part of the key of every benefit row
    ''' written.
    ''' </summary>
    Dim iNroDependente As Short

    ''' <summary>
    ''' Occurrence log created anew by each sImporta run. Validation messages are appended with
    ''' CR_GravaTexto, and the log is shown only when some line failed.
    ''' </summary>
    Dim oResumo As CRResMgr80.CRGerenciadorResumos
    ''' <summary>
    ''' Source of the import layout: each record gives a field number (NroCampo) and a column
    ''' position (NroPosicao). Form_Load sets its connection before the first MontaSet.
    ''' </summary>
    Dim oBnfImpEstr As New o77BnfImpEstrut

    ''' <summary>
    ''' True only after a structure read returned at least one record. cmdImporta_Click refuses to
    ''' run while it is False.
    ''' </summary>
    Dim IdEstrImp As Boolean

    ''' <summary>
    ''' Both competence fields are taken from txeCompet in cmdBuscaFolhas_Click. llCompetencia is
    ''' the numeric form used in every query and in txIdProc, so a folha search must happen before
    ''' the other buttons.
    ''' </summary>
    Dim lsDtCompet As String = ""
    ''' <summary>
    ''' Expected in year-month order. sImporta compares it with year &amp; month taken from the
    ''' reference date, e.g. 202403 for "15/03/2024".
    ''' </summary>
    Dim llCompetencia As Integer

    ''' <summary>
    ''' Parallel arrays filled from the marked grid row. Index 0 is left unused and index 1 holds
    ''' the single allowed selection, which every later consumer reads.
    ''' </summary>
    Dim vtCodFolha() As String
    ''' <summary>
    ''' The start and end dates stay as the dd/mm/yyyy text shown in the grid. They are converted
    ''' with CDate or CR_fFormatData where a query or lookup needs them.
    ''' </summary>
    Dim vtDtInicVigencia(), vtDtFimVigencia() As Object
    ''' <summary>
    ''' vtTpFol holds the sheet type resolved from the code, and vtCaracFolha holds the numeric
    ''' characteristic decoded from column 5 using that type.
    ''' </summary>
    Dim vtTpFol(), vtCaracFolha() As Short

    ''' <summary>
    ''' vEstrCmpImp(k) is the zero-based column, after Split on ";", where field k+1 sits.
    ''' vEstrCmpImpExiste(k) becomes 1 once that column was found in a file line.
    ''' </summary>
    Dim vEstrCmpImp(), vEstrCmpImpExiste() As Short

    ''' <summary>
    ''' Checks the competence and the single grid selection, copies that row into the vt* arrays,
    ''' then opens the file dialog. It writes the chosen path to txtCaminho and builds the batch
    ''' identifier in txIdProc.
    ''' </summary>
    Private Sub cmdBusca_Click() Handles cmdBusca.Click

        On Error GoTo L2

        Dim lsDateComp As String = ""
        Dim iRetorno As Short
        Dim iCont, iLinha, iPos, iLin As Short

        ' The competence must be exactly six characters. The first four and the last two are
        ' joined again (e.g. "202403" gives "2024" & "03"), and CR_fValidaCompetencia must return
        ' 0 for the value to be accepted, which the empty Then branch expresses.
        If (VBLibrary.VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)) = 6) Then
            lsDateComp = Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), 4) & Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), 2)
            If (CR77Lib.oLib.CR_fValidaCompetencia(lsDateComp) = 0) Then
            Else
                CR77Lib.oErr.CR_Msg(535, vbCritical, "Crítica")
                txeCompet.SetFocus()
                Exit Sub
            End If
        Else
            CR77Lib.oErr.CR_Msg(535, vbCritical, "Crítica")
            txeCompet.SetFocus()
            Exit Sub
        End If

        ' Row 0 is the header written in Form_Load, so data rows run from 1 to Rows - 1.
        iLinha = grCot.Rows - 1

        iCont = 0

        For iPos = 1 To iLinha

            grCot.Row = iPos
            grCot.Col = 2

            ' A row counts as chosen only when its column 2 cell holds the very picOk picture
            ' object that grCot_Click assigns.
            If (grCot.CellPicture Is picOk.Picture) Then
                iCont = iCont + 1
            End If

        Next


        ' No marked row shows message 267, and more than one shows 272. In both cases nothing is
        ' copied, so the vt* arrays keep their previous contents.
        If iCont = 0 Then
            CR77Lib.oErr.CR_Msg(267, vbCritical, "Crítica")
            Exit Sub

        ElseIf iCont > 1 Then
            CR77Lib.oErr.CR_Msg(272, vbCritical, "Crítica")
            Exit Sub
        End If

        ' iCont is 1 here, so the arrays get bounds 0..1 and the loop below fills index 1.
        ReDim vtCodFolha(iCont), vtDtInicVigencia(iCont), vtDtFimVigencia(iCont)
        ReDim vtTpFol(iCont), vtCaracFolha(iCont)

        iCont = 0

        For iLin = 1 To iLinha

            grCot.Row = iLin
            grCot.Col = 2

            If (grCot.CellPicture Is picOk.Picture) Then

                iCont = iCont + 1

                grCot.Col = 0
                ' Column 0 shows the code with a dot. For "01.05", InStr gives 3, Left takes "01"
                ' and Right takes "05", which rebuilds "0105".
                iPos = (InStr(grCot.Text, ".", CompareMethod.Binary))

                vtCodFolha(iCont) = (Strings.Left(grCot.Text, iPos - 1) & Strings.Right(grCot.Text, 2))

                grCot.Col = 3
                ' Start and end of validity are kept exactly as the grid text, e.g. "01/03/2024".
                vtDtInicVigencia(iCont) = grCot.Text

                grCot.Col = 4
                vtDtFimVigencia(iCont) = grCot.Text

                grCot.Col = 5
                ' The type is looked up from the rebuilt code, and CR_fCaracFolhaNum then turns
                ' the column 5 label shown by cmdBuscaFolhas_Click back into its number for that
                ' type.
                vtTpFol(iCont) = CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, Trim(vtCodFolha(iCont)))
                vtCaracFolha(iCont) = CR77Lib.CR_fCaracFolhaNum(grCot.Text, vtTpFol(iCont))
            End If
        Next

        If iCont = 0 Then
            CR77Lib.oErr.CR_Msg(267, vbCritical, "Crítica")
            Exit Sub
        End If

        With CR77LibConfig.oCmdDialog

            ' With CancelError set, pressing Cancel raises an error that lands at L2, so the code
            ' after .Action runs only when a file was chosen.
            .CancelError = True
            .DialogTitle = "Selecione o arquivo de origem"
            .InitDir = CR77LibLogin.HSIS.DiretorioTemp
            Dim lsFormatosAceitos = "(*.csv)|*.csv|(*.txt)|*.txt"
            .Filter = lsFormatosAceitos
            .FilterIndex = 2 '2 para .txt
            ' Action 1 shows the common dialog's Open box. The call blocks until the user closes
            ' it.
            .Action = 1

            txtCaminho.Text = UCase(.FileName)

            ' The identifier joins company, code, competence, start date, characteristic and file
            ' title with underscores. For example "0105", 202403, "01/03/2024", 1 and "LOTE.TXT"
            ' give "<company>_0105_202403_01/03/2024_1_LOTE.TXT". sImporta stores this text as
            ' finCodigoIdentificacao.
            txIdProc.Text = CR77LibLogin.HSIS.CodEmpresa & "_" & vtCodFolha(1) & "_" & llCompetencia & "_" & vtDtInicVigencia(1) & "_" & vtCaracFolha(1) & "_" & .FileTitle

        End With

L1:
        Exit Sub
L2:
        If Err.Number = 32755 Then 'cancelado pelo usuario
            Resume L1
        End If
        ' Any other error is shown with CR_ExibeErros and the handler leaves through L1.
        iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Seleção Arquivo", 0)

        Resume L1

    End Sub

    ''' <summary>
    ''' Rebuilds grCot from the oParamCalculo records for the typed competence. It also stores the
    ''' competence in lsDtCompet and llCompetencia, which the other buttons and sImporta depend on.
    ''' </summary>
    Private Sub cmdBuscaFolhas_Click() Handles cmdBuscaFolhas.Click
        On Error GoTo L1

        Dim iRet As Short
        Dim oParamCalc As New oParamCalculo
        Dim iTpFol As Short
        Dim iLinha As Short

        lsDtCompet = CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)
        ' Implicit conversion of the text to Integer. A non-numeric value raises an error and goes
        ' to L1.
        llCompetencia = CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With grCot
            ' Setting Rows to 1 drops every data row and its picture, so no sheet stays marked
            ' after a reload. The grid is then sized to Height / 200 rows, e.g. 3000 gives 15
            ' rows.
            .Rows = 1
            .Rows = .Height / 200
        End With

        With oParamCalc
            .BD = CR77LibLogin.HSIS.BDConexao
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .DataCompetencia = llCompetencia
            .ValidFolha = 0
            ' MontaSet opens the record set, Retorno stays 0 while a record is current, and
            ' LeProximo advances, which drives the loop below.
            .MontaSet()

            iLinha = 1

            Do While .Retorno = 0
                grCot.Row = iLinha
                grCot.Col = 0
                grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' The code is shown in a dotted form that cmdBusca_Click, cmdDesfaz_Click and
                ' cmdImporta_Click parse back by splitting at the dot.
                grCot.Text = VBLibrary.VB6Methods.Format6(.CodFolha, "0#\.0#", 0, 0)

                grCot.Col = 1
                grCot.Text = CR77Lib.oModObj.CR_fGetNomeFolha(CR77Lib.P_EmpTpFolha, .CodFolha)

                ' The type is needed only to turn the numeric characteristic into the label
                ' written to column 5.
                iTpFol = CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, .CodFolha)

                grCot.Col = 2
                grCot.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' Column 2 is the selection column. It starts empty and only grCot_Click puts the
                ' picOk picture into it.
                grCot.Text = ""

                grCot.Col = 3
                grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = VBLibrary.VB6Methods.Format6(.DtInicVigencia, "dd/mm/yyyy", 0, 0)

                grCot.Col = 4
                grCot.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = VBLibrary.VB6Methods.Format6(.DtFimVigencia, "dd/mm/yyyy", 0, 0)

                grCot.Col = 5
                grCot.Text = CR77Lib.CR_fCaracFolhaLit(.CaracFolha, iTpFol)

                iLinha = iLinha + 1

                ' Adds a row whenever the next index would fall past the end, so one empty row is
                ' always kept after the last sheet.
                If iLinha > grCot.Rows - 1 Then
                    grCot.Rows = iLinha + 1
                End If

                .LeProximo()

            Loop

        End With

        ' iLinha still 1 means no record came back. The placeholder goes to column 1 and leaves
        ' column 0 empty, so grCot_Click ignores that row.
        If iLinha = 1 Then
            With grCot
                .Row = 1
                .Col = 1
                .Text = "<tabela vazia>"
            End With
        End If

        grCot.Enabled = True

' L0 is reached after success and after the error handler. It releases oParamCalc, puts the cursor
' on the first data row and restores the mouse pointer.
L0:
        oParamCalc = Nothing
        With grCot
            .Row = 1
            .Col = 0
        End With
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        ' A CR_TrataErros result of 5 resumes at the statement after the failure. Any other result
        ' goes to the cleanup at L0.
        iRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Folhas")
        If iRet = 5 Then
            Resume Next
        End If
        Resume L0

    End Sub

    ''' <summary>
    ''' Needs the exclusion privilege on CadBenef and the same competence check and single selection
    ''' as the other buttons. It then opens f77ImpDespBenef modally with the selected sheet's code,
    ''' competence, start date and characteristic.
    ''' </summary>
    Private Sub cmdDesfaz_Click() Handles cmdDesfaz.Click

        ' With Resume Next, a failing statement, such as CDate on unparsable text, is skipped and
        ' the rest of the method still runs.
        On Error Resume Next


        Dim lsDateComp As String = ""

        ' Without the privilege the method ends silently, before any message or validation.
        If Not (CR77Lib.CR_f76ChecaUsrPriv(B_BEN.B_Priv.CadBenef, CRSegMgr80.crEnumPrivilegios.crExcluir, 0)) Then Exit Sub


        Dim iCont, iLinha, iPos, iLin As Short

        If (VBLibrary.VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)) = 6) Then
            lsDateComp = Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), 4) & Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), 2)
            If (CR77Lib.oLib.CR_fValidaCompetencia(lsDateComp) <> 0) Then
                CR77Lib.oErr.CR_Msg(535, vbCritical, "Crítica")
                txeCompet.SetFocus()
                Exit Sub
            End If
        Else
            CR77Lib.oErr.CR_Msg(535, vbCritical, "Crítica")
            txeCompet.SetFocus()
            Exit Sub
        End If

        iLinha = grCot.Rows - 1

        iCont = 0

        For iPos = 1 To iLinha

            grCot.Row = iPos
            grCot.Col = 2

            If (grCot.CellPicture Is picOk.Picture) Then
                iCont = iCont + 1
            End If

        Next


        If iCont = 0 Then
            CR77Lib.oErr.CR_Msg(267, vbCritical, "Crítica")
            Exit Sub

        ElseIf iCont > 1 Then
            CR77Lib.oErr.CR_Msg(272, vbCritical, "Crítica")
            Exit Sub
        End If

        ReDim vtCodFolha(iCont), vtDtInicVigencia(iCont), vtDtFimVigencia(iCont)
        ReDim vtTpFol(iCont), vtCaracFolha(iCont)

        iCont = 0

        For iLin = 1 To iLinha

            grCot.Row = iLin
            grCot.Col = 2

            If (grCot.CellPicture Is picOk.Picture) Then

                iCont = iCont + 1

                grCot.Col = 0
                iPos = (InStr(grCot.Text, ".", CompareMethod.Binary))

                vtCodFolha(iCont) = (Strings.Left(grCot.Text, iPos - 1) & Strings.Right(grCot.Text, 2))

                grCot.Col = 3
                vtDtInicVigencia(iCont) = grCot.Text

                grCot.Col = 4
                vtDtFimVigencia(iCont) = grCot.Text

                grCot.Col = 5
                vtTpFol(iCont) = CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, Trim(vtCodFolha(iCont)))
                vtCaracFolha(iCont) = CR77Lib.CR_fCaracFolhaNum(grCot.Text, vtTpFol(iCont))
            End If
        Next

        If iCont = 0 Then
            CR77Lib.oErr.CR_Msg(267, vbCritical, "Crítica")
            Exit Sub
        End If

        With f77ImpDespBenef

            .CR_CodFolha = vtCodFolha(1)
            ' Uses llCompetencia from the last folha search, not the competence text checked just
            ' above.
            .CR_Compet = llCompetencia
            .CR_DtInicVigencia = CDate(vtDtInicVigencia(1))
            .CR_CaracFolha = vtCaracFolha(1)

            ' Modal show: control returns here only after f77ImpDespBenef is closed.
            .Show(1, Nothing)

        End With

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Opens the structure editor modally, then reloads the layout vectors exactly as Form_Load
    ''' does. Changes made in the editor therefore take effect in the next import without reopening
    ''' this form.
    ''' </summary>
    Private Sub cmdEstrutArqImp_Click(ByRef Index As System.Int16)

        Dim iRet As Short

        f77EstrutArqImp.Show(1, Nothing)
        With oBnfImpEstr

            .TotalSet = True

            .MontaSet()
            ' A non-zero Retorno means no layout record exists. IdEstrImp becomes False and the
            ' vectors keep their old contents.
            If (.Retorno) Then
                IdEstrImp = False
            Else

                'Carregar Vetor com Estrutura do Arquivo
                IdEstrImp = True

                ' vEstrCmpImp is reset to a single element. vEstrCmpImpExiste is only grown by the
                ' ReDim Preserve below, and its entries are set to 0 as each field is read.
                ReDim vEstrCmpImp(0)
                Do While .Retorno = 0
                    ' Each record resizes both vectors to its field number. The 1-based field and
                    ' position are then stored 0-based: field 3 at position 5 gives vEstrCmpImp(2)
                    ' = 4, the fifth value of a split line.
                    ReDim Preserve vEstrCmpImp(.NroCampo)
                    ReDim Preserve vEstrCmpImpExiste(.NroCampo)

                    vEstrCmpImp(.NroCampo - 1) = .NroPosicao - 1
                    vEstrCmpImpExiste(.NroCampo - 1) = 0
                    .LeProximo()
                    ' DoEvents lets the form repaint while the records are read.
                    VBLibrary.VB6Methods.DoEvents6()
                Loop

            End If

        End With

    End Sub

    ''' <summary>
    ''' Runs every precondition in order: layout loaded, valid competence, import type, rubric,
    ''' benefit, supplier, action for type 0, one marked sheet and a file path. Only then does it
    ''' call sImporta, which reads the vt* arrays filled here.
    ''' </summary>
    Private Sub cmdImporta_Click(ByRef Index As Short)

        On Error GoTo L2

        Dim lsDateComp As String = ""

        If (Not IdEstrImp) Then
            VBLibrary.VB6Methods.MsgBox6("Defina a estrutura do arquivo de importação!", vbCritical, "Aviso")
            Exit Sub
        End If

        If (VBLibrary.VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)) = 6) Then
            lsDateComp = Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), 4) & Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), 2)
            If (CR77Lib.oLib.CR_fValidaCompetencia(lsDateComp) = 0) Then
            Else
                CR77Lib.oErr.CR_Msg(535, vbCritical, "Crítica")
                txeCompet.SetFocus()
                Exit Sub
            End If
        Else
            CR77Lib.oErr.CR_Msg(535, vbCritical, "Crítica")
            txeCompet.SetFocus()
            Exit Sub
        End If

        ' One of the three import types must be chosen. sImporta uses the choice to decide which
        ' columns are required and which tables are written.
        If (Not opTipoImportacao(0).Value And Not opTipoImportacao(1).Value And Not opTipoImportacao(2).Value) Then
            VBLibrary.VB6Methods.MsgBox6("Selecione o tipo de importação de lote a ser utilizado!", vbCritical, "Aviso")
            Exit Sub
        End If

        If (Me.TxRubrica.Text = "") Then
            VBLibrary.VB6Methods.MsgBox6("Selecione a rubrica onde será gerado o valor!", MsgBoxStyle.Critical, "Aviso")
            Exit Sub
        End If

        If (Me.TxBeneficio.Text = "") Then
            VBLibrary.VB6Methods.MsgBox6("Selecione o benefício!", MsgBoxStyle.Critical, "Aviso")
            Exit Sub
        End If

        If (Me.TxFornecedor.Text = "") Then
            VBLibrary.VB6Methods.MsgBox6("Selecione o fornecedor do benefício!", MsgBoxStyle.Critical, "Aviso")
            Exit Sub
        End If

        ' For type 0 the action chosen here decides, in sImporta, whether the file value is added
        ' to an existing amount or replaces it.
        If (Me.opTipoImportacao(0).Value) Then 'opção mensalidade
            If (Not Me.opTipoAcao(0).Value) And (Not Me.opTipoAcao(1).Value) Then
                VBLibrary.VB6Methods.MsgBox6("Selecione a ação a ser tomada em caso de preexistência do lançamento!", MsgBoxStyle.Critical, "Aviso")
                Exit Sub
            End If
        End If


        Dim iLinha, iPos, iCont, iLin As Short

        iLinha = grCot.Rows - 1

        iCont = 0

        For iPos = 1 To iLinha

            grCot.Row = iPos
            grCot.Col = 2

            If (grCot.CellPicture Is picOk.Picture) Then
                iCont = iCont + 1
            End If

        Next

        If iCont = 0 Then
            CR77Lib.oErr.CR_Msg(267, vbCritical, "Crítica")
            Exit Sub

        ElseIf iCont > 1 Then
            CR77Lib.oErr.CR_Msg(272, vbCritical, "Crítica")
            Exit Sub
        End If

        ' Same capture of the marked row as in cmdBusca_Click. It refreshes the vt* arrays in case
        ' the selection changed after the file was chosen.
        ReDim vtCodFolha(iCont), vtDtInicVigencia(iCont), vtDtFimVigencia(iCont)
        ReDim vtTpFol(iCont), vtCaracFolha(iCont)

        iCont = 0

        For iLin = 1 To iLinha

            grCot.Row = iLin
            grCot.Col = 2

            If (grCot.CellPicture Is picOk.Picture) Then

                iCont = iCont + 1

                grCot.Col = 0
                iPos = (InStr(grCot.Text, ".", CompareMethod.Binary))

                vtCodFolha(iCont) = (Strings.Left(grCot.Text, iPos - 1) & Strings.Right(grCot.Text, 2))

                grCot.Col = 3
                vtDtInicVigencia(iCont) = grCot.Text

                grCot.Col = 4
                vtDtFimVigencia(iCont) = grCot.Text

                grCot.Col = 5
                vtTpFol(iCont) = CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, Trim(vtCodFolha(iCont)))
                vtCaracFolha(iCont) = CR77Lib.CR_fCaracFolhaNum(grCot.Text, vtTpFol(iCont))
            End If
        Next

        If iCont = 0 Then
            CR77Lib.oErr.CR_Msg(267, vbCritical, "Crítica")
            Exit Sub
        End If

        ' An empty path only shows the message, and the method still reaches L1 to restore the
        ' pointer.
        If Trim(txtCaminho.Text) = "" Then
            VBLibrary.VB6Methods.MsgBox6("Selecione o Arquivo Origem !", MsgBoxStyle.Critical, "Crítica")
        Else
            sImporta()

        End If

L1:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L2:
        ' Errors are passed to CR_TrataErros and the method ends through L1 whatever it returns.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Importa Arquivo")

        Resume L1

    End Sub

    ''' <summary>
    ''' Sets up the PL1 pick list for the button index and opens it with Ativa. The chosen code and
    ''' name come back through PL1_Change, which fills the text boxes for indexes 0 to 2.
    ''' </summary>
    Private Sub cmdPickList_Click(ByRef Index As System.Int16)

        Dim sSQL As String = ""

        ' Errors in the setup are skipped. The pick list reports its own errors through
        ' PL1_TrapError.
        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao

            .Tipo = CRPLst80.crEnumTipoPickList.crTipoPLCodigoAlfa
            .Indice = Index

            Select Case Index

                Case 0 '--> Beneficio
                    ' The benefit list is filtered by the chosen supplier, so a supplier must be
                    ' picked first. The hourglass is reset before the message because the method
                    ' ends without calling Ativa.
                    If TxFornecedor.Text = "" Then
                        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                        VBLibrary.VB6Methods.MsgBox6("Informe o Fornecedor do Benefício", vbCritical, "Critica")
                        Exit Sub
                    Else
                        .Titulo = "Benefícios"
                        .Campo1 = "bnfCodBeneficio"
                        .Campo2 = "bnfDenominacao"

                        ' Sql takes the table name followed by its WHERE condition. Single quotes
                        ' in the supplier code are doubled before it is placed between quotes.
                        sSQL = "BENEFICIO WHERE bnfCodEmpresa='" & CR77Lib.P_EmpBenef & "'"
                        sSQL = sSQL & " AND bnfCodPrestador = '" & Replace(TxFornecedor.Text, "'", "''") & "'"
                        ' Only benefits whose bnfHabilitado is 0 or null are listed. The rubric
                        ' list below applies the same rule to rubHabilitada.
                        sSQL = sSQL & " AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"

                        .Sql = sSQL
                        .SqlOrdCod = "bnfCodbeneficio ASC"
                        .SqlOrdAlfa = "bnfDenominacao ASC"
                    End If

                Case 1 '--> Fornecedor
                    .Tipo = CRPLst80.crEnumTipoPickList.crTipoPLCodigoAlfa
                    .Titulo = "Prestadores de Benefícios"
                    .Campo1 = "prsCodPrestador"
                    .Campo2 = "prsRazaoSocial"
                    .Sql = "PRESTADOR_BENEFICIO WHERE prsCodEmpresa='" & CR77Lib.P_EmpPrest & "'"
                    .SqlOrdCod = "ORDER BY prsCodPrestador ASC"
                    .SqlOrdAlfa = "ORDER BY prsRazaoSocial ASC"


                Case 2 '--> Rubrica
                    .Titulo = "Rubricas"
                    .Campo1 = "rubCodigoRubrica"
                    .Campo2 = "rubDenominacao"
                    sSQL = "RUBRICA where (rubHabilitada = 0 OR rubHabilitada Is Null)"
                    .Sql = sSQL
                    .SqlOrdCod = "rubCodigoRubrica ASC"
                    .SqlOrdAlfa = "rubDenominacao ASC"

                Case 3, 5 '--> Folha
                    .Titulo = "Folhas"
                    .Campo1 = "tflCodFolha"
                    .Campo2 = "tflDenominRotina"
                    sSQL = "TIPOFOLHA"
                    .Sql = sSQL
                    .SqlOrdCod = "tflCodFolha ASC"
                    .SqlOrdAlfa = "tflDenominRotina ASC"

                Case 4 '--> dependente
                    .Titulo = "Dependentes"
                    .Campo1 = "depNroDepend"
                    .Campo2 = "depNomeDepend"
                    .Campo3 = "tdpDescTpDepend"
                    ' Lists the dependents of B_BEN.P_opcCodPessoa, joined to TIPO_DEPEND to show
                    ' each dependent's type description as a third column.
                    sSQL = "DEPENDENTE, TIPO_DEPEND " & "Where depCodPessoa =" & B_BEN.P_opcCodPessoa
                    sSQL = sSQL & " And DEPENDENTE.depTipoDepend = TIPO_DEPEND.tdpTipoDepend"

                    .Sql = sSQL
                    .SqlOrdCod = "depNroDepend ASC"
                    .SqlOrdAlfa = "depNomeDepend ASC"

            End Select

            ' Ativa displays the list. The pointer set to hourglass above is restored in
            ' PL1_Change or PL1_TrapError.
            .Ativa()

        End With
    End Sub

    ''' <summary>
    ''' Only the "SAI" key does anything: it unloads the form. The other keys are matched and
    ''' ignored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado

        Dim iRet As Short

10000:  On Error GoTo L2
10005:
10010:  Select Case Button.Key
            Case "SAI"
10015:          VBLibrary.VB6Methods.Unload6(Me)
            Case "INCLUI"
            Case "EXCLUI"
            Case "EDITA"
            Case "SALVA"
            Case "CANCELA"
            Case "IMPRIME"
10020:
        End Select
10025:
10030:  Exit Sub
10035:
' The message includes the button key and Erl(), the last numeric label passed before the error.
L2:
10040:  iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "CRTBAR1_Clicado - Botão: " & Button.Key & " - Linha: " & Erl(), 0)
10045:  VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
10050:  If (iRet = 5) Then 'retry
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' Prepares the form: help, icon, centering and toolbar. It gives oBnfImpEstr its connection
    ''' and lays out the six grid columns whose indexes the rest of the class uses. It then loads
    ''' the import layout so IdEstrImp reflects whether one exists.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = MDIBenef.Icon

        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_SetBarra("000000000")

        With oBnfImpEstr

            ' Both values must be set before any MontaSet on oBnfImpEstr, here and in
            ' cmdEstrutArqImp_Click.
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse

        End With

        With grCot
            .Rows = .Height / 200
            ' Columns: 0 code, 1 name, 2 selection mark, 3 start of validity, 4 end of validity, 5
            ' characteristic label.
            .Cols = 6
            .ColWidth(0) = 750
            .ColWidth(1) = 3800
            .ColWidth(2) = 375
            .ColWidth(3) = 1245
            .ColWidth(4) = 1245
            .ColWidth(5) = 895
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom

            .Row = 0
            .Col = 0
            .Text = "Folha"

            .Col = 1
            .Text = "Denominação"

            .Col = 2
            ' The header of the selection column, where grCot_Click places the picOk picture.
            .Text = "?"

            .Col = 3
            .Text = "Inic. Vig."

            .Col = 4
            .Text = "Fim Vig."

            .Col = 5
            .Text = "Carac."

        End With

        'Carregar Vetor com Estrutura do Arquivo

        With oBnfImpEstr

            .TotalSet = True
            .MontaSet()

            ' Same layout load as cmdEstrutArqImp_Click: field numbers become zero-based indexes
            ' and positions become zero-based columns for Split.
            If (.Retorno) Then
                IdEstrImp = False
            Else
                IdEstrImp = True
                ReDim vEstrCmpImp(0)
                Do While .Retorno = 0
                    ReDim Preserve vEstrCmpImp(.NroCampo)
                    ReDim Preserve vEstrCmpImpExiste(.NroCampo)

                    vEstrCmpImp(.NroCampo - 1) = .NroPosicao - 1
                    vEstrCmpImpExiste(.NroCampo - 1) = 0
                    .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                Loop

            End If

        End With
    End Sub

    ''' <summary>
    ''' Checks every open form and cancels the unload (Cancel = -1) as soon as one named frmSelDir
    ''' is found. Closing is allowed when none is open.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        Dim I As Short
        'Pick List ou outro Form Modal Aberto, não pode sair
        For I = 0 To VisualBasic6_Support.Forms6.Count - 1
            If VisualBasic6_Support.Forms6(I).Name = "frmSelDir" Then
                Cancel = -1
                Exit Sub
            End If
        Next

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

    ''' <summary>
    ''' Toggles the selection mark on the clicked row, unless its column 0 is empty (header
    ''' placeholder or spare rows). It then recounts the marks and warns when more than one row is
    ''' marked, without removing any.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click

        Dim iLinha, iPos, iCont As Short

        grCot.Col = 0

        If (grCot.Text <> "") Then

            grCot.Col = 2

            ' Here the mark is compared by picture handle, while the counting loops elsewhere
            ' compare picture objects with Is.
            If (VBLibrary.VB6Support.GetPictureHandle6(grCot.CellPicture) = VBLibrary.VB6Support.GetPictureHandle6(picOk.Picture)) Then
                ' LoadPicture with no file gives an empty picture, which removes the mark.
                grCot.CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
            Else
                grCot.CellPicture = picOk.Picture
            End If

            iLinha = grCot.Rows - 1

            iCont = 0

            For iPos = 1 To iLinha

                grCot.Row = iPos
                grCot.Col = 2

                If (grCot.CellPicture Is picOk.Picture) Then
                    iCont = iCont + 1
                End If

            Next

            ' The warning does not undo the toggle, so the buttons keep refusing with message 272
            ' until only one row stays marked.
            If iCont > 1 Then
                CR77Lib.oErr.CR_Msg(272, vbCritical, "Crítica")

            End If

        End If

    End Sub

    ''' <summary>
    ''' The existing-entry frame is enabled only for import type 0. Other types clear both action
    ''' options, since sImporta reads them only for type 0.
    ''' </summary>
    Private Sub opTipoImportacao_Click(ByRef Index As Short)

        If (opTipoImportacao(0).Value) Then
            Me.frExisteLancamento.Enabled = True
        Else
            opTipoAcao(0).Value = False
            opTipoAcao(1).Value = False
            Me.frExisteLancamento.Enabled = False
        End If
        ' The path is cleared on every type change, so a file must be chosen again before
        ' importing.
        Me.txtCaminho.Text = ""

    End Sub

    ''' <summary>
    ''' Status False clears the code and name for the list index, and True copies Retorno1 and
    ''' Retorno2 into them. Indexes 0, 1 and 2 are benefit, supplier and rubric, the fields checked
    ''' in cmdImporta_Click.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then

            Select Case Indice

                Case 0
                    Me.TxBeneficio.Text = ""
                    Me.TxBeneficioNome.Text = ""

                Case 1
                    Me.TxFornecedor.Text = ""
                    Me.TxFornecedorNome.Text = ""

                Case 2
                    Me.TxRubrica.Text = ""
                    Me.TxRubricaNome.Text = ""

            End Select


        Else

            Select Case Indice

                Case 0
                    Me.TxBeneficio.Text = (PL1.Retorno1)
                    Me.TxBeneficioNome.Text = (PL1.Retorno2)

                Case 1
                    Me.TxFornecedor.Text = (PL1.Retorno1)
                    Me.TxFornecedorNome.Text = (PL1.Retorno2)

                Case 2
                    Me.TxRubrica.Text = (PL1.Retorno1)
                    Me.TxRubricaNome.Text = (PL1.Retorno2)

            End Select

        End If

        ' Restores the pointer that cmdPickList_Click set to hourglass.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Passes pick-list errors to the common handler and resets the pointer, since PL1_Change will
    ''' not run for that call.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Once the text reaches six characters, it checks the competence and then reloads the sheet
    ''' grid. The reload runs after the check's message even when the check failed.
    ''' </summary>
    Private Sub txeCompet_Change() Handles txeCompet.Change

        Dim lsDateComp As String = ""

        If (VBLibrary.VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)) = 6) Then
            lsDateComp = Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), 4) & Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), 2)
            If (CR77Lib.oLib.CR_fValidaCompetencia(lsDateComp) <> 0) Then
                CR77Lib.oErr.CR_Msg(535, vbCritical, "Crítica")
                txeCompet.SetFocus()
            End If

            cmdBuscaFolhas_Click()
        End If

    End Sub

    ''' <summary>
    ''' Reads the file twice: first to count lines for the progress bar, then to process each line.
    ''' Field errors write to the log and jump to L9, which skips just that line. A missing column
    ''' or a refused competence ends the loop. L10 closes the progress window, writes the audit
    ''' entry, releases the record sets and the file, and shows the log when any error occurred.
    ''' </summary>
    Public Sub sImporta()

        ' oReg holds the eleven fields C001 to C011 of the current line. It is the same instance
        ' for every line of the file.
        Dim oReg As New MovImpPlSaude

        On Error GoTo L11

        Dim vlinha() As String
        Dim iPos As Short
        Dim iLinha As Integer

        Dim iFN As Short = VBLibrary.VB6FileMethods.FreeFile6(0)
        Dim iCont, iRetorno As Short
        Dim sPath As String = ""
        Dim sCid As String = ""
        Dim sLinhaWord As String = ""
        Dim sSql As String = ""

        Dim TotalDivisao As Double
        Dim iCidade As Short

        Dim bErroImporta As Boolean
        Dim bErroGeral As Boolean
        Dim bMsgNaoConfirmaCompet As Boolean

        Dim sMsgTroca As String = ""

        ' Contar linhas do arquivo
        VBLibrary.VB6FileMethods.FileOpen6(iFN, txtCaminho.Text, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        Do While Not VBLibrary.VB6FileMethods.EOF6(iFN)
            iLinha = iLinha + 1
            sLinhaWord = VBLibrary.VB6FileMethods.FileLineInput6(iFN)
        Loop
        VBLibrary.VB6FileMethods.FileClose6(iFN)

        ' An empty file stops here, before the log or the progress window is created.
        If (iLinha = 0) Then
            VBLibrary.VB6Methods.MsgBox6("Arquivo selecionado para importação sem conteúdo!", vbCritical, "Aviso")
            Exit Sub
        End If

        TotalDivisao = (100 / iLinha)

        'Em Primeiro lugar, le o arquivo e verifica se existem erros de leitura antes de qualquer processamento
        oResumo = New CRResMgr80.CRGerenciadorResumos
        With oResumo

            .CR_DirTemp = CR77LibLogin.HSIS.DiretorioTemp
            .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crMesAtual
            ' The log is named after the file title up to the first dot: "LOTE.TXT" gives
            ' "LOTE_LOG", and a title with no dot gets "_LOG" appended whole.
            iPos = InStr(oCmDialog.FileTitle, ".")
            If iPos = 0 Then
                .CR_NomeArquivo = oCmDialog.FileTitle & "_LOG"
            Else
                .CR_NomeArquivo = Mid(oCmDialog.FileTitle, 1, iPos - 1) & "_LOG"
            End If
            .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
            .CR_Titulo = "Log de Ocorrências"

        End With

        With CR77Lib.oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Importação dos Registros do Arquivo..."
            .CR_iTituloProcesso = "Processando..."
            iRetorno = .CR_SetProgresso("", 0)
        End With

        ' A fresh file number is taken because the counting pass closed the previous one.
        iFN = VBLibrary.VB6FileMethods.FreeFile6(0)
        VBLibrary.VB6FileMethods.FileOpen6(iFN, txtCaminho.Text, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        iLinha = 0
        bErroImporta = False
        'Abre o arquivo e processa linha a linha, informando o progresso na tela
        Do While Not VBLibrary.VB6FileMethods.EOF6(iFN)
            sLinhaWord = VBLibrary.VB6FileMethods.FileLineInput6(iFN)
            ' Split returns a zero-based array, so "A;B;C" has UBound 2 and any field mapped to
            ' index 3 or higher counts as missing for that line.
            vlinha = VBLibrary.VB6Methods.Split6(sLinhaWord, ";", -1, CompareMethod.Binary)
            iLinha = iLinha + 1

            With oReg
                '  Importar Estrutura
                'Campos Obrigatórios

                If (vEstrCmpImp(0) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C001 = Trim(vlinha(vEstrCmpImp(0))) & ""
                    vEstrCmpImpExiste(0) = 1
                    If (Trim(.C001) = "") Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: Nome do titular não informado! Linha Processada: " & iLinha)
                        GoTo L9
                    End If
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                If (vEstrCmpImp(1) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C002 = Trim(vlinha(vEstrCmpImp(1))) & ""
                    vEstrCmpImpExiste(1) = 1
                    If (Trim(.C002) = "") Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: CPF do titular não informado! Linha Processada: " & iLinha)
                        GoTo L9
                    End If

                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                If (vEstrCmpImp(2) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C003 = Trim(vlinha(vEstrCmpImp(2))) & ""
                    vEstrCmpImpExiste(2) = 1
                    If (Trim(.C003) = "") Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: Data de Nascimento do titular não informado! Linha Processada: " & iLinha)
                        GoTo L9
                    End If
                    ' Besides being present, the holder's birth date must be accepted by IsDate,
                    ' or the line is logged and skipped.
                    If (Not VBLibrary.VB6Methods.IsDate6(Trim(.C003))) Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: Data de Nascimento do titular inválida! Linha Processada: " & iLinha)
                        GoTo L9
                    End If
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                If (vEstrCmpImp(3) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C004 = Trim(vlinha(vEstrCmpImp(3))) & ""
                    vEstrCmpImpExiste(3) = 1
                    If (Trim(.C004) = "") Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: Nome do beneficiário não informado! Linha Processada: " & iLinha)
                        GoTo L9
                    End If
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                ' The beneficiary CPF may be empty. In that case the dependent is searched by
                ' birth date and name instead.
                If (vEstrCmpImp(4) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C005 = Trim(vlinha(vEstrCmpImp(4))) & ""
                    vEstrCmpImpExiste(4) = 1
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                If (vEstrCmpImp(5) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C006 = Trim(vlinha(vEstrCmpImp(5))) & ""
                    vEstrCmpImpExiste(5) = 1
                    If (Trim(.C006) = "") Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: Data de Nascimento do beneficiário não informado! Linha Processada: " & iLinha)
                        GoTo L9
                    End If
                    If (Not VBLibrary.VB6Methods.IsDate6(Trim(.C006))) Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: Data de Nascimento do beneficiário inválida! Linha Processada: " & iLinha)
                        GoTo L9
                    End If
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                If (vEstrCmpImp(6) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C007 = Trim(vlinha(vEstrCmpImp(6))) & ""
                    vEstrCmpImpExiste(6) = 1
                    ' IsNumeric also rejects an empty value, so a blank amount is logged as
                    ' invalid.
                    If (Not VBLibrary.VB6Methods.IsNumeric6(Trim(.C007))) Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: Valor informado inválido! Linha Processada: " & iLinha)
                        GoTo L9
                    End If
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                If (vEstrCmpImp(7) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C008 = Trim(vlinha(vEstrCmpImp(7))) & ""
                    vEstrCmpImpExiste(7) = 1
                    ' The reference date is later cut by position (year from the last four
                    ' characters, month from characters 4 and 5), so it is expected as dd/mm/yyyy.
                    If (Not VBLibrary.VB6Methods.IsDate6(Trim(.C008))) Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: Data de referência do lançamento inválida! Linha Processada: " & iLinha)
                        GoTo L9
                    End If
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                If (vEstrCmpImp(8) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C009 = Trim(vlinha(vEstrCmpImp(8))) & ""
                    vEstrCmpImpExiste(8) = 1
                    ' Provider document and name are required only when the import type is not 0,
                    ' because only types 1 and 2 write them to the CORE table.
                    If (Not opTipoImportacao(0).Value) Then
                        If (Trim(.C009) = "") Then
                            bErroGeral = True
                            oResumo.CR_GravaTexto("Erro: CPF/CNPJ do Prestador do Serviço não informado! Linha Processada: " & iLinha)
                            GoTo L9
                        End If
                    End If
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                If (vEstrCmpImp(9) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C010 = Trim(vlinha(vEstrCmpImp(9))) & ""
                    vEstrCmpImpExiste(9) = 1
                    If (Not opTipoImportacao(0).Value) Then
                        If (Trim(.C010) = "") Then
                            bErroGeral = True
                            oResumo.CR_GravaTexto("Erro: Nome do Prestador do Serviço não informado! Linha Processada: " & iLinha)
                            GoTo L9
                        End If
                    End If
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If
                If (vEstrCmpImp(10) <= VBLibrary.VB6ArrayMethods.UBound6(vlinha, 1)) Then
                    .C011 = Trim(vlinha(vEstrCmpImp(10))) & ""
                    vEstrCmpImpExiste(10) = 1
                    ' A blank previous-year value becomes "0". It is checked for a number only for
                    ' type 1, the only type that uses it.
                    If (Trim(.C011) = "") Then
                        .C011 = "0"
                    End If
                    If (opTipoImportacao(1).Value) And (Not VBLibrary.VB6Methods.IsNumeric6(Trim(.C011))) Then
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro: Valor do ano anterior informado inválido! Linha Processada: " & iLinha)
                        GoTo L9
                    End If
                Else
                    bErroImporta = True
                    bErroGeral = True
                End If

                ' Checked after all fields, so a line with several missing columns produces one
                ' fatal entry and ends the loop.
                If (bErroImporta) Then
                    oResumo.CR_GravaTexto("Erro Fatal: Estrutura do arquivo incorreta! Linha Processada: " & iLinha)
                    Exit Do
                End If

            End With

            'Verifica Se Estrutura do Arquivo existe
            For iPos = 0 To 10
                If (vEstrCmpImpExiste(iPos) = 0) Then
                    bErroImporta = True
                    bErroGeral = True
                End If
            Next

            If (bErroImporta) Then
                oResumo.CR_GravaTexto("Erro Fatal: Estrutura do arquivo incorreta! Linha Processada: " & iLinha)
                Exit Do
            End If

            If (Not bMsgNaoConfirmaCompet) Then
                ' The date "15/03/2024" gives "2024" & "03" = 202403, which must equal
                ' llCompetencia. Answering No to the prompt sets bMsgNaoConfirmaCompet and skips
                ' this check for the rest of the file.
                If (llCompetencia <> CInt(Strings.Right(oReg.C008, 4) & Mid(oReg.C008, 4, 2))) Then
                    sMsgTroca = "A data do lançamento não corresponde à vigência da folha selecionada! "
                    sMsgTroca = sMsgTroca & " Interrompe Processo?"
                    If (VBLibrary.VB6Methods.MsgBox6(sMsgTroca, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Inclusão") = MsgBoxResult.Yes) Then
                        bErroImporta = True
                        bErroGeral = True
                        oResumo.CR_GravaTexto("Erro Fatal: Data registro incompatível com a vigência da folha! Linha Processada: " & iLinha)
                        Exit Do
                    Else
                        bMsgNaoConfirmaCompet = True
                    End If
                End If
            End If

            'Rotina para Verificar se colaborador tem apenas uma entrada
            iCont = CR77Lib.oModObj.CR_f77BuscaCodPessoaAtivaPeloCPFAdmissao(oReg.C002, CDate(vtDtFimVigencia(1)), lCodPessoa)
            If (iCont = 0) Then
                bErroGeral = True
                oResumo.CR_GravaTexto("Erro: Nenhum colaborador localizado com o CPF informado! Linha Processada: " & iLinha)
                GoTo L9

            ElseIf (iCont > 1) Then

                oResumo.CR_GravaTexto("Aviso: Mais de um colaborador localizada com o CPF informado! Linha Processada: " & iLinha)

            End If

            ' When name, CPF and birth date of the beneficiary equal the holder's, the line
            ' belongs to the holder: dependent 0, with CPF and birth date taken from the file.
            If (oReg.C001 = oReg.C004) And (oReg.C002 = oReg.C005) And oReg.C003 = oReg.C006 Then
                iNroDependente = 0
                sCid = Trim(oReg.C005)
                sPath = Trim(oReg.C006)
            Else

                'montar SQL BUSCAR NRO dependente
                sSql = "SELECT depNroDepend, depDataNascDep, depCPFNumeroDigito"
                sSql = sSql & " FROM " & "DEPENDENTE"
                sSql = sSql & " WHERE "
                sSql = sSql & "depCodPessoa = " & lCodPessoa
                ' A beneficiary CPF is matched alone. Without it the match uses birth date plus
                ' name. The first returned row supplies the dependent number, birth date and CPF.
                If (Trim(oReg.C005) <> "") Then
                    sSql = sSql & " AND depCPFNumeroDigito = '" & Replace(Trim(oReg.C005), "'", "''") & "'"
                Else
                    sSql = sSql & " AND depDataNascDep = " & CR77Lib.oLib.CR_fFormatData(oReg.C006, CR77LibLogin.HSIS.BDClasse)
                    sSql = sSql & " AND depNomeDepend = '" & Replace(Trim(oReg.C004), "'", "''") & "'"
                End If

                If Not (rsAux Is Nothing) AndAlso rsAux.State = 1 Then rsAux.Close()
                rsAux = CR77LibLogin.HSIS.BDConexao.Execute(sSql, , 0)

                If (Not rsAux.EOF) Then

                    iNroDependente = rsAux.Fields("depNroDepend").Value
                    sPath = "" & rsAux.Fields("depDataNascDep").Value
                    sCid = "" & rsAux.Fields("depCPFNumeroDigito").Value

                Else
                    bErroGeral = True
                    oResumo.CR_GravaTexto("Erro: Beneficiário não identificado! Linha Processada: " & iLinha)
                    GoTo L9
                End If

            End If

            ' Requires a ficha financeira header with detail for this person, sheet, competence,
            ' start date, characteristic and chosen rubric. If none exists the line is skipped, so
            ' nothing is written for people without that rubric.
            sSql = "SELECT fihCodPessoa, fihDtFimVigencia, fihTipoFolha, fihTipoFolhaSecund, fihDataPagto,"
            sSql = sSql & " fihDataCompet, fihDtInicVigencia, fihCaracFolha, finCodigoRubrica"
            sSql = sSql & " FROM " & "FICHAFINANC_HEADER INNER JOIN FICHAFINANC_DETALHE ON "
            sSql = sSql & "FICHAFINANC_HEADER.fihCodPessoa = FICHAFINANC_DETALHE.finCodPessoa"
            sSql = sSql & " AND FICHAFINANC_HEADER.fihTipoFolha = FICHAFINANC_DETALHE.finTipoFolha"
            sSql = sSql & " AND FICHAFINANC_HEADER.fihTipoFolhaSecund = FICHAFINANC_DETALHE.finTipoFolhaSecund"
            sSql = sSql & " AND FICHAFINANC_HEADER.fihDataCompet = FICHAFINANC_DETALHE.finDataCompet"
            sSql = sSql & " AND FICHAFINANC_HEADER.fihDtInicVigencia = FICHAFINANC_DETALHE.finDtInicVigencia"
            sSql = sSql & " AND FICHAFINANC_HEADER.fihCaracFolha = FICHAFINANC_DETALHE.finCaracFolha"

            sSql = sSql & " WHERE "

            sSql = sSql & "fihCodPessoa = " & lCodPessoa
            sSql = sSql & " AND fihTipoFolhaSecund = '" & vtCodFolha(1) & "'"
            sSql = sSql & " AND fihDataCompet = " & llCompetencia
            sSql = sSql & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_fFormatData(CStr(vtDtInicVigencia(1)), CR77LibLogin.HSIS.BDClasse)
            sSql = sSql & " AND fihCaracFolha = " & vtCaracFolha(1)
            sSql = sSql & " AND finCodigoRubrica = " & TxRubrica.Text

            If Not (rsPri Is Nothing) AndAlso rsPri.State = 1 Then rsPri.Close()
            rsPri = CR77LibLogin.HSIS.BDConexao.Execute(sSql, , 0)

            If (rsPri.EOF) Then

                bErroGeral = True
                oResumo.CR_GravaTexto("Erro: Rubrica selecionada não consta na ficha financeira! Linha Processada: " & iLinha)
                GoTo L9

            Else

                ' Looks for the person's benefit row with the same keys plus the dependent number.
                ' Its presence decides between the insert and the update below.
                sSql = "SELECT finCodPessoa, finValorMonetario"
                sSql = sSql & " FROM " & "FICHAFINANC_DETALHE_BENEF"
                sSql = sSql & " WHERE "
                sSql = sSql & "finCodPessoa = " & lCodPessoa
                sSql = sSql & " AND finNroDependente = " & iNroDependente
                sSql = sSql & " AND finTipoFolhaSecund = '" & vtCodFolha(1) & "'"
                sSql = sSql & " AND finDataCompet = " & llCompetencia
                sSql = sSql & " AND finDtInicVigencia = " & CR77Lib.oLib.CR_fFormatData(CStr(vtDtInicVigencia(1)), CR77LibLogin.HSIS.BDClasse)
                sSql = sSql & " AND finCaracFolha = " & vtCaracFolha(1)
                sSql = sSql & " AND finCodigoRubrica = " & TxRubrica.Text

                If Not (rsAux Is Nothing) AndAlso rsAux.State = 1 Then rsAux.Close()
                rsAux = CR77LibLogin.HSIS.BDConexao.Execute(sSql, , 0)

                If (rsAux.EOF) Then

                    ' A new row takes its keys from rsPri, the supplier, benefit and batch
                    ' identifier from the form, and identification type 1. Its reimbursement and
                    ' co-participation totals start at 0 for sGeraTotEvBenef to accumulate.
                    sSql = "INSERT INTO FICHAFINANC_DETALHE_BENEF "
                    sSql = sSql & "("
                    sSql = sSql & "finCodPessoa"
                    sSql = sSql & ",finNroDependente"
                    sSql = sSql & ",finTipoFolha"
                    sSql = sSql & ",finTipoFolhaSecund"
                    sSql = sSql & ",finDataCompet"
                    sSql = sSql & ",finDtInicVigencia"
                    sSql = sSql & ",finDtFimVigencia"
                    sSql = sSql & ",finCaracFolha"
                    sSql = sSql & ",finCodigoRubrica"
                    sSql = sSql & ",finValorMonetario"
                    sSql = sSql & ",finDataPagto"
                    sSql = sSql & ",finCodFornecedor"
                    sSql = sSql & ",finCodBeneficio"
                    sSql = sSql & ",finBenefCPF"
                    sSql = sSql & ",finBenefDataNascimento"
                    sSql = sSql & ",finBenefCPFTitular"
                    sSql = sSql & ",finCodigoIdentificacao"
                    sSql = sSql & ",finCodigoIdentificacaoTipo"
                    sSql = sSql & ",finVlrReembAnoAtu"
                    sSql = sSql & ",finVlrReembAnoAnt"
                    sSql = sSql & ",finVlrCoParticipacao"
                    sSql = sSql & ")"
                    sSql = sSql & " VALUES "
                    sSql = sSql & "("
                    sSql = sSql & lCodPessoa
                    sSql = sSql & "," & iNroDependente
                    sSql = sSql & ",'" & rsPri.Fields("fihTipoFolha").Value & "'"
                    sSql = sSql & ",'" & rsPri.Fields("fihTipoFolhaSecund").Value & "'"
                    sSql = sSql & "," & rsPri.Fields("fihDataCompet").Value
                    sSql = sSql & "," & CR77Lib.oLib.CR_fFormatDataEdit(rsPri.Fields("fihDtInicVigencia").Value, CR77LibLogin.HSIS.BDClasse, "")
                    sSql = sSql & "," & CR77Lib.oLib.CR_fFormatDataEdit(rsPri.Fields("fihDtFimVigencia").Value, CR77LibLogin.HSIS.BDClasse, "")
                    sSql = sSql & "," & rsPri.Fields("fihCaracFolha").Value
                    sSql = sSql & "," & rsPri.Fields("finCodigoRubrica").Value
                    ' Only type 0 stores the file amount in finValorMonetario. Types 1 and 2 start
                    ' it at 0 and record their amounts in the CORE table.
                    If (opTipoImportacao(0).Value) Then
                        sSql = sSql & "," & CR77Lib.oLib.CR_fDesformatVlr(oReg.C007)
                    Else
                        sSql = sSql & ",0"
                    End If
                    sSql = sSql & "," & CR77Lib.oLib.CR_fFormatData(rsPri.Fields("fihDataPagto").Value, CR77LibLogin.HSIS.BDClasse)
                    sSql = sSql & ",'" & CR77Lib.oLib.CR_fCheckTexto(TxFornecedor.Text) & "'"
                    sSql = sSql & ",'" & CR77Lib.oLib.CR_fCheckTexto(TxBeneficio.Text) & "'"
                    sSql = sSql & ",'" & Replace(sCid, "'", "''") & "'"
                    sSql = sSql & "," & CR77Lib.oLib.CR_fFormatData(sPath, CR77LibLogin.HSIS.BDClasse)
                    sSql = sSql & ",'" & CR77Lib.oLib.CR_fCheckTexto(oReg.C002) & "'"
                    sSql = sSql & ",'" & CR77Lib.oLib.CR_fCheckTexto(txIdProc.Text) & "'"
                    sSql = sSql & ",1"
                    sSql = sSql & ",0,0,0)"

                    CR77LibLogin.HSIS.BDConexao.Execute(sSql, , -1)

                ElseIf (opTipoImportacao(0).Value = True) Then


                    sSql = "UPDATE FICHAFINANC_DETALHE_BENEF SET "
                    sSql = sSql & "finCodigoIdentificacao = '" & Replace(txIdProc.Text, "'", "''") & "',"
                    sSql = sSql & "finCodigoIdentificacaoTipo = 1,"
                    sSql = sSql & "finCodFornecedor = '" & Replace(TxFornecedor.Text, "'", "''") & "',"
                    sSql = sSql & "finCodBeneficio = '" & Replace(TxBeneficio.Text, "'", "''") & "',"
                    sSql = sSql & "finBenefCPF = '" & Replace(sCid, "'", "''") & "',"
                    sSql = sSql & "finBenefDataNascimento = " & CR77Lib.oLib.CR_fFormatData(sPath, CR77LibLogin.HSIS.BDClasse) & ","
                    sSql = sSql & "finBenefCPFTitular = '" & Replace(oReg.C002, "'", "''") & "',"
                    sSql = sSql & "finDataPagto = " & CR77Lib.oLib.CR_fFormatData(rsPri.Fields("fihDataPagto").Value, CR77LibLogin.HSIS.BDClasse) & ","

                    ' With the first action the file value is added to the stored amount (100.00
                    ' stored plus 50 in the file gives 150.00). Otherwise the file value replaces
                    ' it (50).
                    If (opTipoAcao(0).Value) Then
                        sSql = sSql & "finValorMonetario = " & CR77Lib.oLib.CR_fDesformatVlr(CDbl(CR77Lib.oLib.CR_fFormataValor(rsAux.Fields("finValorMonetario").Value)) + CDbl(oReg.C007))
                    Else
                        sSql = sSql & "finValorMonetario = " & CR77Lib.oLib.CR_fDesformatVlr(oReg.C007)
                    End If

                    sSql = sSql & " WHERE "
                    sSql = sSql & "finCodPessoa = " & lCodPessoa
                    sSql = sSql & " AND finNroDependente = " & iNroDependente
                    sSql = sSql & " AND finTipoFolha = '" & rsPri.Fields("fihTipoFolha").Value & "'"
                    sSql = sSql & " AND finTipoFolhaSecund = '" & rsPri.Fields("fihTipoFolhaSecund").Value & "'"
                    sSql = sSql & " AND finDataCompet = " & rsPri.Fields("fihDataCompet").Value
                    sSql = sSql & " AND finDtInicVigencia = " & CR77Lib.oLib.CR_fFormatData(rsPri.Fields("fihDtInicVigencia").Value, CR77LibLogin.HSIS.BDClasse)
                    sSql = sSql & " AND finCaracFolha = " & rsPri.Fields("fihCaracFolha").Value
                    sSql = sSql & " AND finCodigoRubrica = " & rsPri.Fields("finCodigoRubrica").Value

                    CR77LibLogin.HSIS.BDConexao.Execute(sSql, , -1)

                End If


                ' Types 1 and 2 add one event row with the next sequence number for the same keys
                ' and event type. Then the amounts are added to the base row, which at this point
                ' exists, found above or just inserted.
                If (opTipoImportacao(1).Value = True) Or (opTipoImportacao(2).Value = True) Then
                    If (opTipoImportacao(1).Value = True) Then
                        iCidade = fProximoRegistro(1)
                    Else
                        iCidade = fProximoRegistro(2)
                    End If

                    sSql = "INSERT INTO FICHAFINANC_DETALHE_BENEF_CORE "
                    sSql = sSql & "("
                    sSql = sSql & "finCodPessoa"
                    sSql = sSql & ",finNroDependente"
                    sSql = sSql & ",finTipoFolha"
                    sSql = sSql & ",finTipoFolhaSecund"
                    sSql = sSql & ",finDataCompet"
                    sSql = sSql & ",finDtInicVigencia"
                    sSql = sSql & ",finCaracFolha"
                    sSql = sSql & ",finCodigoRubrica"
                    sSql = sSql & ",finTpEvento"
                    sSql = sSql & ",finNroSeq"
                    sSql = sSql & ",finTpInscrPrest"
                    sSql = sSql & ",finNrInscrPrest"
                    sSql = sSql & ",finNomePrest"
                    sSql = sSql & ",finVlrReembAnoAtu"
                    sSql = sSql & ",finVlrReembAnoAnt"
                    sSql = sSql & ",finVlrCoParticipacao"
                    sSql = sSql & ",finCodigoIdentificacao"
                    sSql = sSql & ")"
                    sSql = sSql & " VALUES "
                    sSql = sSql & "("
                    sSql = sSql & lCodPessoa
                    sSql = sSql & "," & iNroDependente

                    sSql = sSql & ",'" & rsPri.Fields("fihTipoFolha").Value & "'"
                    sSql = sSql & ",'" & rsPri.Fields("fihTipoFolhaSecund").Value & "'"
                    sSql = sSql & "," & rsPri.Fields("fihDataCompet").Value
                    sSql = sSql & "," & CR77Lib.oLib.CR_fFormatDataEdit(rsPri.Fields("fihDtInicVigencia").Value, CR77LibLogin.HSIS.BDClasse, "")
                    sSql = sSql & "," & rsPri.Fields("fihCaracFolha").Value
                    sSql = sSql & "," & rsPri.Fields("finCodigoRubrica").Value
                    If (opTipoImportacao(1).Value) Then
                        sSql = sSql & ",1"
                    Else
                        sSql = sSql & ",2"
                    End If
                    sSql = sSql & "," & iCidade
                    ' A provider document of 14 characters is stored with inscription type 1, and
                    ' any other length with type 2.
                    If (VBLibrary.VB6Methods.Len6(Trim(oReg.C009)) = 14) Then
                        sSql = sSql & ",1"
                    Else
                        sSql = sSql & ",2"
                    End If
                    sSql = sSql & ",'" & Replace(Trim(oReg.C009), "'", "''") & "'"
                    sSql = sSql & ",'" & CR77Lib.oLib.CR_fCheckTexto(Trim(oReg.C010)) & "'"

                    ' Type 1 fills current- and previous-year reimbursement and zero
                    ' co-participation. Type 2 puts the file amount in co-participation only.
                    If (opTipoImportacao(1).Value) Then
                        sSql = sSql & "," & CR77Lib.oLib.CR_fDesformatVlr(oReg.C007)
                        sSql = sSql & "," & CR77Lib.oLib.CR_fDesformatVlr(oReg.C011)
                        sSql = sSql & ",0"
                    Else

                        sSql = sSql & ",0"
                        sSql = sSql & ",0"
                        sSql = sSql & "," & CR77Lib.oLib.CR_fDesformatVlr(oReg.C007)

                    End If

                    sSql = sSql & ",'" & CR77Lib.oLib.CR_fCheckTexto(txIdProc.Text) & "')"

                    CR77LibLogin.HSIS.BDConexao.Execute(sSql, , -1)

                    ' The same amounts are added to the base row's running totals, so each
                    ' imported event increases them again.
                    If (opTipoImportacao(1).Value = True) Then
                        sGeraTotEvBenef(1, CDbl(oReg.C007), CDbl(oReg.C011), 0)
                    Else
                        sGeraTotEvBenef(2, 0, 0, CDbl(oReg.C007))
                    End If

                End If

            End If


L9:
            CR77Lib.oProgresso.CR_SetProgresso("Importação Movimento Plano de Saúde...", CShort(iLinha * TotalDivisao))

        Loop

' Reached when the loop ends normally, after Exit Do, or from the error handler.
L10:

        CR77Lib.oProgresso.CR_Termina()

        ' The audit entry names the file title from oCmDialog.
        CR77Lib.oAudit.CR_Registra("Importação Movimento Planos de Saúde " & oCmDialog.FileTitle)
        If Not (rsPri Is Nothing) AndAlso rsPri.State = 1 Then
            rsPri.Close()
        End If
        rsPri = Nothing
        If Not (rsAux Is Nothing) AndAlso rsAux.State = 1 Then
            rsAux.Close()
        End If
        rsAux = Nothing
        ' A non-zero file number counts as true, so the file is closed here.
        If (iFN) Then
            VBLibrary.VB6FileMethods.FileClose6(iFN)
        End If
        If (bErroGeral) Then
            oResumo.CR_ExibeResumo(True)
        End If

        Exit Sub

L11:
        ' The message carries Erl(), the last numeric label passed. A result of 5 resumes at the
        ' next statement, and anything else goes to the cleanup at L10.
        iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Importa Movimento - Linha: " & Erl())
        If iRetorno = 5 Then
            Resume Next
        End If
        Resume L10
        Resume

    End Sub

    ''' <summary>
    ''' Adds amounts to the FICHAFINANC_DETALHE_BENEF row identified by lCodPessoa, iNroDependente
    ''' and the key fields of the current rsPri row, so it is meaningful only inside a sImporta
    ''' line. Mode 1 adds to the current- and previous-year reimbursement, and any other mode adds
    ''' to co-participation. The update is additive: 0 plus 120.50 gives 120.50, and a second call
    ''' with the same value gives 241.00.
    ''' </summary>
    Public Sub sGeraTotEvBenef(ByVal pModo As Short, ByVal pVrReembAtu As Double, ByVal pVrReembAnt As Double, ByVal pVrCopart As Double)

        Dim sSql As String = ""

        On Error GoTo L1

        sSql = "UPDATE FICHAFINANC_DETALHE_BENEF SET "
        If pModo = 1 Then
            sSql = sSql & "finVlrReembAnoAtu = finVlrReembAnoAtu + " & CR77Lib.oLib.CR_DesformatVlr(pVrReembAtu) & ","
            sSql = sSql & "finVlrReembAnoAnt = finVlrReembAnoAnt + " & CR77Lib.oLib.CR_DesformatVlr(pVrReembAnt)
        Else
            sSql = sSql & "finVlrCoParticipacao = finVlrCoParticipacao + " & CR77Lib.oLib.CR_DesformatVlr(pVrCopart)
        End If
        sSql = sSql & " WHERE "
        sSql = sSql & " finCodPessoa = " & lCodPessoa
        sSql = sSql & " AND finNroDependente = " & iNroDependente
        sSql = sSql & " AND finTipoFolha ='" & rsPri.Fields("fihTipoFolha").Value & "'"
        sSql = sSql & " AND finTipoFolhaSecund ='" & rsPri.Fields("fihTipoFolhaSecund").Value & "'"
        sSql = sSql & " AND finDataCompet = " & rsPri.Fields("fihDataCompet").Value
        sSql = sSql & " AND finDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(rsPri.Fields("fihDtInicVigencia").Value, CR77LibLogin.HSIS.BDClasse)
        sSql = sSql & " AND finCaracFolha = " & rsPri.Fields("fihCaracFolha").Value
        sSql = sSql & " AND finCodigoRubrica = " & rsPri.Fields("finCodigoRubrica").Value

        CR77LibLogin.HSIS.BDConexao.Execute(sSql, , -1)

L0:
        Exit Sub
L1:
        ' The SQL text is added to the error message so the failing statement can be seen.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: sGeraTotEvBenef.: " & sSql)
        Resume L0

    End Sub

    ''' <summary>
    ''' Returns the next finNroSeq for CORE events with the current person, dependent, sheet,
    ''' competence, start date, characteristic, rubric and event type. If no event exists the result
    ''' is 1, and existing 1 and 2 give 3.
    ''' </summary>
    Public Function fProximoRegistro(ByVal pTpEvento As Short) As Integer

        On Error GoTo L2

        Dim rs As ADODB.Recordset
        Dim sSql As String
        Dim iRetorno As Short

        'monta SQL 
        sSql = "SELECT Max(finNroSeq)  as M FROM FICHAFINANC_DETALHE_BENEF_CORE"
        sSql = sSql & " WHERE "
        ' The markers around the values are interpreted by CR77Lib.oSQL.CR_Traduz, which produces
        ' the SQL that is actually executed.
        sSql = sSql & " finCodPessoa = %" & lCodPessoa
        sSql = sSql & " AND finNroDependente = %" & iNroDependente
        sSql = sSql & " AND finTipoFolhaSecund =$[" & vtCodFolha(1) & "]"
        sSql = sSql & " AND finDataCompet = %" & llCompetencia
        sSql = sSql & " AND finDtInicVigencia = @" & vtDtInicVigencia(1)
        sSql = sSql & " AND finCaracFolha = %" & vtCaracFolha(1)
        sSql = sSql & " AND finCodigoRubrica = %" & TxRubrica.Text
        sSql = sSql & " AND finTpEvento = %" & pTpEvento

        With CR77Lib.oSQL
            If .CR_Traduz(sSql, False) Then
                rs = CR77LibLogin.HSIS.BDConexao.Execute(.CR_SQLGerado, , 0)
            Else
                ' When translation fails, message 1019 shows the translator's error and the
                ' generated text. The function then returns its default 0.
                iRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "", 0)
                GoTo L1
            End If
        End With
        If rs.EOF Then
            fProximoRegistro = 1
        Else
            ' MAX over no rows returns a single null row, so the null case also yields 1.
            If (IsDBNull(rs.Fields("m").Value)) Then
                fProximoRegistro = 1
            Else
                fProximoRegistro = rs.Fields("m").Value + 1
            End If
        End If

L1:
        rs = Nothing
        Exit Function
L2:
        ' On a runtime error the result stays 0 unless already set, and the caller inserts that
        ' value as the sequence number.
        iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "", 0)
        Resume L1
    End Function

End Class
