' Shows the benefit records of one person for a base year and loads the reimbursement and
' co-participation entries of a chosen record. Picking a person in CRMATR1 fills grGrid from oFBn,
' limited to payment dates inside the base year. Clicking a row copies its cells into the detail
' fields. The reimbursement and co-participation grids are then read from oFBnCR, keyed by those
' fields, and their totals are passed to oFBn.GeraTotEvBenef. The detail fields must be filled
' before sMostraGridRe or sMostraGridCo runs, because both convert them with CShort and CInt.
' Form_Load must first give PL1, oFBn, oFBnCR and oOpcInd their database connection.
Imports VBLibrary.VB6Methods
Imports VBLibrary.VBRUN

Partial Friend Class f77ManutFichaBenefCore
  Inherits VBLibrary.VB6Form

  ''' <summary>
  ''' Opens the pick list for the button at Index and records that index in PL1.Indice. Only indexes
  ''' 0 and 1 configure the list, with the same provider query for both. Any other index activates
  ''' PL1 with whatever settings it last had.
  ''' </summary>
  Private Sub cmdPlist_Click(ByRef Index As Short)
    Me.MousePointer = MousePointerConstants.vbHourglass
    PL1.Indice = Index
    Select Case Index
      Case 0, 1 '-   0 - COD FORNEC BENEF
        '                                                   Pick List de Fornec Benef
        PL1.Tipo = CRPLst80.crEnumTipoPickList.pkFpweb
        PL1.Titulo = "Fornecedores de Benefícios"
        PL1.Campo1 = "prsCodPrestador"
        PL1.Campo2 = "prsRazaoSocial"
        ' Doubling single quotes keeps P_EmpPrest a valid SQL literal, so O'B becomes O''B. The
        ' filter lists only providers of that company whose prsHabilitado is null or 0.
        PL1.Sql = "PRESTADOR_BENEFICIO" & " WHERE prsCodEmpresa='" & Replace(P_EmpPrest, "'", "''") & "' AND (prsHabilitado Is Null OR prsHabilitado = 0)"
        PL1.SqlOrdCod = "ORDER BY prsCodPrestador ASC"
        PL1.SqlOrdAlfa = "ORDER BY prsRazaoSocial ASC"
    End Select
    PL1.Ativa()
  End Sub


  Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
    Call oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
  End Sub

  ''' <summary>
  ''' Runs when the person selector answers. Only a True status copies the chosen person's code,
  ''' grouping, situation, branch, name and registration into the cbe fields that the grid queries
  ''' read.
  ''' </summary>
  Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta


    ' Lets pending window messages be processed before the selector's output properties are read.
    DoEvents6()

    If Status = True Then
      cbeCodPessoa = CRMATR1.CR_oCodPessoa
      cbeCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
      cbeSitPessoa = CRMATR1.CR_oUltimaSituacao
      cbeNroFilial = CRMATR1.CR_oNroFilial
      cbeNomePessoa = CRMATR1.CR_oNomePessoa
      cbeMatricula = CRMATR1.CR_oMatricula

      ' A person whose last situation is "3" needs confirmation. Any CR_Msg return other than 6
      ' resets the selector and leaves the grids as they were.
      If Trim(cbeSitPessoa) = "3" Then
        If oErr.CR_Msg(563, 292, "Crítica") <> 6 Then
          CRMATR1.CR_Reset()
          Exit Sub
        End If
      End If

      ' sLimpaGrid rebuilds the headers and widths before sMostraGrid fills the rows. The other
      ' two grids are emptied and both include flags are reset, because no benefit row is selected
      ' yet.
      Call sLimpaGrid()
      Call sMostraGrid()
      Call sLimpaGridRe()
      Call sLimpaGridCo()
      iIdIncluiRE = False
      iIdIncluiCO = False
    End If

  End Sub

  ''' <summary>
  ''' Only the "SAI" key is handled, and it closes the form. Any other key, or an error reported
  ''' through CR_s77ExibeMsg, ends at Fim, which restores the mouse pointer.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
    On Error GoTo TrataErro

    Select Case button.Key
      Case "SAI"
        Unload6(Me)
        Exit Sub

    End Select

Fim:
    Me.MousePointer = MousePointerConstants.vbDefault
    Exit Sub

TrataErro:
    Call CR_s77ExibeMsg(Err, "Operação")
    Resume Fim
  End Sub

  Private Sub Form_Load() Handles MyBase.Load

    Call setaHelpContextID(Me)
    Me.Icon = FMDI.Icon

    CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

    Me.Top = 1500
    Me.Left = 300

    CRTBAR1.CR_SetBarra("0")
    lsUsrPrivInd = B_Priv.PlanBenef

    ' The range covers the whole base year: for year Y it runs from 01/01/Y to 31/12/Y.
    ' sMostraGrid uses it as the payment date filter.
    dtInicio = "01/01/" & P_opcAnoBase
    dtInicio = Format6(dtInicio, "dd/mm/yyyy", 0, 0)
    DtFinal = "31/12/" & P_opcAnoBase
    DtFinal = Format6(DtFinal, "dd/mm/yyyy", 0, 0)

    ' The pick list and data objects get their connection here, before any query or pick list can
    ' run.
    PL1.DBClasse = HSIS.BDClasse
    PL1.DBConexao = HSIS.BDConexao

    oFBn.BD = HSIS.BDConexao
    oFBn.TipoBanco = HSIS.BDClasse

    oFBnCR.BDConexao = HSIS.BDConexao
    oFBnCR.BDClasse = HSIS.BDClasse

    oOpcInd.BD = HSIS.BDConexao

    ' Loads the edit masks for CGC (code 4) and CPF (code 6). A positive return shows a message
    ' and leaves the load early, so the selector is never started.
    If oModObj.CR_fGetMascEdicao(4, "global", cgcmask, CGCFormat) > 0 Then
      Call oErr.CR_Msg(30, 64, "Crítica")
      Exit Sub
    Else
      If oModObj.CR_fGetMascEdicao(6, "global", CPFmask, CPFFormat) > 0 Then
        Call oErr.CR_Msg(32, 64, "Crítica")
        Exit Sub
      End If
    End If

    ' MATRIC is set up to allow selection of any physical person with a functional registration,
    ' whatever their situation. This must happen before CR_fStartMATRIC.
    With MATRIC
      .Cadastro = CRSelMat80.crEnumTipoCadastro.ctMatricFuncional
      .Pessoa = CRSelMat80.crEnumTipoPessoa.ctPessoaFisica
      .Situacao = CRSelMat80.crEnumUltimaSituacao.pesQualquer
      .PermiteSelecao = True
    End With

    ' If the selector starts, the grids get their empty layout and the selector is preset to
    ' P_opcCodPessoa. Otherwise the form is unloaded.
    If CR_fStartMATRIC(CRMATR1) Then
      Call sLimpaGrid()
      Call sLimpaGridRe()
      Call sLimpaGridCo()
      CRMATR1.CR_SetPessoa(P_opcCodPessoa)
    Else
      Unload6(Me)
    End If
  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
    ' The print form is closed with this one.
    Unload6(My.Forms.f77ManutFichaBenefImprime)
  End Sub

  ''' <summary>
  ''' Fills grGrid with one row per oFBn record, starting at row 1 below the header. MontaSet opens
  ''' the set, Retorno 0 means a record is current, and LeProximo moves to the next one.
  ''' </summary>
  Public Sub sMostraGrid()
    On Error GoTo TrataErro

    Dim iNroLinha As Short
    Me.MousePointer = MousePointerConstants.vbHourglass

    With grGrid
      .Rows = 1
      ' Setting Rows to 1 first drops the old rows. The grid is then sized to its height at 235
      ' twips per row, so a height of 2350 gives 10 rows.
      .Rows = .Height / 235

      ' No row is selected after a reload, so the detail fields and both tab grids are cleared and
      ' the tab is disabled.
      Call sLimpaTela(False)

      SSTab1.Enabled = False

      sLimpaGridRe()
      sLimpaTelaRe()

      sLimpaGridCo()
      sLimpaTelaCo()

      grGrid.Rows = grGrid.Height / 235

      With oFBn
        .CodPessoa = cbeCodPessoa
        .DtInicPagamento = dtInicio
        .DtFimPagamento = DtFinal
        .TotalSet = True
        .MontaSet()

        iNroLinha = 1

        While oFBn.Retorno = 0

          grGrid.Row = iNroLinha
          grGrid.Col = 0
          grGrid.ColAlignment(0) = 2
          grGrid.Text = oFBn.NroDependente
          grGrid.Col = 1
          ' A dependent number above 0 shows that dependent's name. Number 0 is the holder and
          ' shows the name taken from the selector.
          If oFBn.NroDependente > 0 Then
            grGrid.Text = oModObj.CR_fGetNomeDependente(oFBn.CodPessoa, oFBn.NroDependente)

          Else
            grGrid.Text = cbeNomePessoa

          End If

          grGrid.Col = 2
          grGrid.ColAlignment(1) = 2
          ' The competence value prints as year/month, so 202003 becomes "2020/03".
          grGrid.Text = Format6(oFBn.DataCompet, "####/##", 0, 0)

          grGrid.Col = 3
          grGrid.ColAlignment(1) = 2
          ' The secondary payroll type is padded to four digits, so 7 becomes "0007".
          grGrid.Text = Format6(oFBn.TipoFolhaSecund, "0###", 0, 0)

          grGrid.Col = 4
          grGrid.Text = oFBn.TipoFolha

          grGrid.Col = 5
          grGrid.ColAlignment(2) = 2
          grGrid.Text = oFBn.DtInicVigencia

          grGrid.Col = 6
          grGrid.Text = oFBn.DtFimVigencia

          grGrid.Col = 7
          grGrid.Text = oFBn.CaracFolha

          grGrid.Col = 8
          ' Column 8 shows the text for the payroll characteristic. The raw code stays in hidden
          ' column 7 so that grGrid_Click can read it back.
          grGrid.Text = CR_fCaracFolhaLit(oFBn.CaracFolha, oModObj.CR_fGetTipoFolha(P_EmpTpFolha, oFBn.TipoFolhaSecund))

          grGrid.Col = 9
          grGrid.Text = oFBn.DataPagto

          grGrid.Col = 10
          grGrid.ColAlignment(4) = 7
          grGrid.Text = oFBn.CodigoRubrica

          grGrid.Col = 11
          grGrid.Text = Format6(oFBn.ValorMonetario, "#,##0.00", 0, 0)
          grGrid.Col = 12
          grGrid.Text = oFBn.CodFornecedor

          grGrid.Col = 13
          grGrid.Text = oModObj.CR_fGetNomeFornecedor(P_EmpPrest, oFBn.CodFornecedor)

          grGrid.Col = 14
          grGrid.Text = oFBn.CodBeneficio

          grGrid.Col = 15
          Call oOpcInd.GetNome(P_EmpBenef, oFBn.CodBeneficio, 0, 0)
          grGrid.Text = oOpcInd.NomeBeneficio

          iNroLinha = iNroLinha + 1
          ' The grid grows one row at a time once the next index passes the last row. With Rows at
          ' 10, writing row 9 sets the index to 10, which is above 9, so Rows becomes 11.
          If iNroLinha > grGrid.Rows - 1 Then
            grGrid.Rows = iNroLinha + 1
          End If

          Call oFBn.LeProximo()

        End While
      End With

    End With

Fim:
    Me.MousePointer = MousePointerConstants.vbDefault
    Exit Sub

TrataErro:
    Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Mostra Grid")
    Resume Fim
  End Sub

  ''' <summary>
  ''' Loads the co-participation entries (TpEvento 2) of the selected benefit. The key comes from
  ''' the detail fields, so empty fields make CShort or CInt raise an error, which goes to
  ''' TrataErro. Column 3 is always left blank.
  ''' </summary>
  Public Sub sMostraGridCo()
    On Error GoTo TrataErro
    Dim iNroLinhaCo As Short
    Dim dTotal As Double
    Me.MousePointer = MousePointerConstants.vbHourglass

    With grGridCo
      .Rows = 1
      .Rows = .Height / 235
      Call sLimpaTelaCo()

      grGridCo.Rows = grGridCo.Height / 235
      dTotal = 0

      With oFBnCR
        .CodPessoa = cbeCodPessoa
        .NroDependente = CShort(TxNroDep.Text)
        .DataCompet = CInt(MskCompet.Text)
        .TipoFolha = CStr(TxFolhaAprop.Text)
        .TipoFolhaSecund = CStr(TxFolha.Text)
        .CaracFolha = CShort(TxCarac.Text)
        .DtInicVigencia = CStr(MskIniVig.FormattedText)
        .CodigoRubrica = CShort(TxRubrica.Text)
        .TpEvento = 2
        .TotalSet = True
        .MontaSet()

        iNroLinhaCo = 1

        While oFBnCR.Retorno = 0

          grGridCo.Row = iNroLinhaCo
          grGridCo.Col = 0
          grGridCo.ColAlignment(0) = 5
          grGridCo.Text = oFBnCR.NroSeq

          grGridCo.Col = 1
          grGridCo.ColAlignment(1) = 2
          grGridCo.Text = oFBnCR.NomePrest

          grGridCo.Col = 2
          grGridCo.ColAlignment(2) = 7
          grGridCo.Text = Format6(oFBnCR.VlrCoParticipacao, "#,##0.00", 0, 0)
          ' dTotal sums every listed co-participation value for the total saved below.
          dTotal = dTotal + oFBnCR.VlrCoParticipacao

          grGridCo.Col = 3
          grGridCo.Text = ""

          grGridCo.Col = 4
          grGridCo.ColAlignment(4) = 5
          ' Inscription type 1 is shown as CNPJ and formatted with the 14-character mask. Any
          ' other value is treated as CPF with the 11-character mask. Each @ takes one character
          ' and each backslash marks a literal.
          If oFBnCR.TpInscrPrest = 1 Then
            grGridCo.Text = "CNPJ"
          Else
            grGridCo.Text = "CPF"
          End If

          grGridCo.Col = 5
          grGridCo.ColAlignment(5) = 2
          If oFBnCR.TpInscrPrest = 1 Then
            grGridCo.Text = Format6(oFBnCR.NrInscrPrest, "@@\.@@@\.@@@\/@@@@\-@@", 0, 0)
          Else
            grGridCo.Text = Format6(oFBnCR.NrInscrPrest, "@@@\.@@@\.@@@\-@@", 0, 0)
          End If

          grGridCo.Col = 6
          grGridCo.Text = oFBnCR.TpEvento


          iNroLinhaCo = iNroLinhaCo + 1
          If iNroLinhaCo > grGridCo.Rows - 1 Then
            grGridCo.Rows = iNroLinhaCo + 1
          End If

          Call oFBnCR.LeProximo()

        End While
      End With

      ' oFBn is keyed with the same fields as the entry query. GeraTotEvBenef receives event type
      ' 2 and the co-participation total, with 0 in both reimbursement total slots.
      With oFBn
        .CodPessoa = cbeCodPessoa
        .NroDependente = CShort(TxNroDep.Text)
        .DataCompet = CInt(MskCompet.Text)
        .TipoFolha = CStr(TxFolhaAprop.Text)
        .TipoFolhaSecund = CStr(TxFolha.Text)
        .CaracFolha = CShort(TxCarac.Text)
        .DtInicVigencia = CStr(MskIniVig.FormattedText)
        .CodigoRubrica = CShort(TxRubrica.Text)
        .GeraTotEvBenef(2, 0, 0, dTotal)

      End With
    End With

Fim:
    Me.MousePointer = MousePointerConstants.vbDefault
    Exit Sub

TrataErro:
    Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Mostra GridCO ")
    Resume Fim
  End Sub

  ''' <summary>
  ''' Loads the reimbursement entries (TpEvento 1) of the selected benefit with the same key fields
  ''' as sMostraGridCo. It keeps separate totals for the current-year and previous-year amounts.
  ''' </summary>
  Public Sub sMostraGridRe()
    On Error GoTo TrataErro
    Dim iNroLinhaRe As Short
    Dim dTotalAnoAtu As Double
    Dim dTotalAnoAnt As Double

    Me.MousePointer = MousePointerConstants.vbHourglass

    With grGridRe
      .Rows = 1
      .Rows = .Height / 235
    End With

    Call sLimpaTelaRe()

    grGridRe.Rows = grGridRe.Height / 235

    dTotalAnoAtu = 0
    dTotalAnoAnt = 0

    With oFBnCR
      .CodPessoa = cbeCodPessoa
      .NroDependente = CShort(TxNroDep.Text)
      .DataCompet = CInt(MskCompet.Text)
      .TipoFolha = CStr(TxFolhaAprop.Text)
      .TipoFolhaSecund = CStr(TxFolha.Text)
      .CaracFolha = CShort(TxCarac.Text)
      .DtInicVigencia = CStr(MskIniVig.FormattedText)
      .CodigoRubrica = CShort(TxRubrica.Text)
      .TpEvento = 1
      .TotalSet = True
      .MontaSet()

      iNroLinhaRe = 1

      While oFBnCR.Retorno = 0

        grGridRe.Row = iNroLinhaRe
        grGridRe.Col = 0
        grGridRe.ColAlignment(0) = 5
        grGridRe.Text = oFBnCR.NroSeq

        grGridRe.Col = 1
        grGridRe.ColAlignment(1) = 2
        grGridRe.Text = oFBnCR.NomePrest

        grGridRe.Col = 2
        grGridRe.ColAlignment(2) = 7
        grGridRe.Text = Format6(oFBnCR.VlrReembAnoAtu, "#,##0.00", 0, 0)
        dTotalAnoAtu = dTotalAnoAtu + oFBnCR.VlrReembAnoAtu

        grGridRe.Col = 3
        grGridRe.ColAlignment(3) = 7
        grGridRe.Text = Format6(oFBnCR.VlrReembAnoAnt, "#,##0.00", 0, 0)
        dTotalAnoAnt = dTotalAnoAnt + oFBnCR.VlrReembAnoAnt

        grGridRe.Col = 4
        grGridRe.ColAlignment(4) = 5
        If oFBnCR.TpInscrPrest = 1 Then
          grGridRe.Text = "CNPJ"
        Else
          grGridRe.Text = "CPF"
        End If

        grGridRe.Col = 5
        grGridRe.ColAlignment(5) = 2
        If oFBnCR.TpInscrPrest = 1 Then
          grGridRe.Text = Format6(oFBnCR.NrInscrPrest, "@@\.@@@\.@@@\/@@@@\-@@", 0, 0)
        Else
          grGridRe.Text = Format6(oFBnCR.NrInscrPrest, "@@@\.@@@\.@@@\-@@", 0, 0)
        End If

        grGridRe.Col = 6
        grGridRe.Text = oFBnCR.TpEvento


        iNroLinhaRe = iNroLinhaRe + 1
        If iNroLinhaRe > grGridRe.Rows - 1 Then
          grGridRe.Rows = iNroLinhaRe + 1
        End If

        Call oFBnCR.LeProximo()

      End While
    End With

    With oFBn
      .CodPessoa = cbeCodPessoa
      .NroDependente = CShort(TxNroDep.Text)
      .DataCompet = CInt(MskCompet.Text)
      .TipoFolha = CStr(TxFolhaAprop.Text)
      .TipoFolhaSecund = CStr(TxFolha.Text)
      .CaracFolha = CShort(TxCarac.Text)
      .DtInicVigencia = CStr(MskIniVig.FormattedText)
      .CodigoRubrica = CShort(TxRubrica.Text)
      ' Passes event type 1 with both reimbursement totals and 0 in the co-participation slot.
      .GeraTotEvBenef(1, dTotalAnoAtu, dTotalAnoAnt, 0)
    End With

Fim:
    Me.MousePointer = MousePointerConstants.vbDefault
    Exit Sub

TrataErro:
    Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Mostra GridRE ")
    Resume Fim
    Resume
  End Sub
  ''' <summary>
  ''' Clears the benefit detail fields filled by grGrid_Click.
  ''' </summary>
  Public Sub sLimpaTela(ByRef Habilitado As Boolean)
    TxNroDep.Text = ""
    TxNomeDep.Text = ""
    MskCompet.Text = ""
    TxFolhaAprop.Text = ""
    TxFolha.Text = ""
    TxFolhaNome.Text = ""
    TxCarac.Text = ""
    MskIniVig.Text = ""
    MskFimVig.Text = ""
    TxRubrica.Text = ""
    TxFornecedor.Text = ""
    TxFornecedorNome.Text = ""
    TxBeneficio.Text = ""
    TxBeneficioNome.Text = ""
  End Sub
  ''' <summary>
  ''' Clears the reimbursement entry fields, including both inscription type options.
  ''' </summary>
  Public Sub sLimpaTelaRe()
    txNroSeq.Text = ""
    optESTpInsc(0).Value = False
    optESTpInsc(1).Value = False
    MskNrInsc.Text = ""
    txPrest.Text = ""
    txvrReembAnoAtu.Text = ""
    txvrReembAnoAnt.Text = ""
  End Sub
  ''' <summary>
  ''' Clears the co-participation entry fields, including both inscription type options.
  ''' </summary>
  Public Sub sLimpaTelaCo()
    txNroSeqCo.Text = ""
    optESTpInscCo(0).Value = False
    optESTpInscCo(1).Value = False
    MskNrInscCo.Text = ""
    txPrestCo.Text = ""
    txvrCoparticipacao.Text = ""
  End Sub

  ''' <summary>
  ''' Column 0 of the clicked row holds the dependent number. It is empty only on rows that were
  ''' never filled, and such a click resets the details, both tab grids and the entry frames.
  ''' </summary>
  Private Sub grGrid_Click() Handles grGrid.Click
    Dim sRef As String

    With grGrid
      .Col = 0
      sRef = .Text

      If sRef = "" Then
        Call sLimpaTela(True)

        SSTab1.Enabled = False

        sLimpaGridRe()
        sLimpaTelaRe()

        sLimpaGridCo()
        sLimpaTelaCo()

        sLimpaTelaRe()
        frReembolso.Enabled = False
        cmdExcluiReemb.Enabled = False
        cmdIncluiReemb.Enabled = True
        iIdIncluiRE = False

        sLimpaTelaCo()
        frCoparticipacao.Enabled = False
        cmdExcluiCopart.Enabled = False
        cmdIncluiCopart.Enabled = True
        iIdIncluiCO = False

      Else
        SSTab1.Enabled = True

        ' Dependent number 0 selects the holder option, and any other number selects the dependent
        ' option.
        If Val(.TextMatrix(.RowSel, 0)) = 0 Then
          OpTipo(0).Value = True
        Else
          OpTipo(1).Value = True
        End If
        TxNroDep.Text = .TextMatrix(.RowSel, 0)
        TxNomeDep.Text = .TextMatrix(.RowSel, 1)
        MskCompet.Text = .TextMatrix(grGrid.RowSel, 2)
        TxFolhaAprop.Text = .TextMatrix(grGrid.RowSel, 4)
        TxFolhaNomeAprop.Text = oModObj.CR_fGetNomeFolha(P_EmpTpFolha, TxFolhaAprop.Text)

        TxFolha.Text = .TextMatrix(grGrid.RowSel, 3)
        TxFolhaNome.Text = oModObj.CR_fGetNomeFolha(P_EmpTpFolha, TxFolha.Text)
        TxCarac.Text = .TextMatrix(grGrid.RowSel, 7)
        MskIniVig.Text = .TextMatrix(grGrid.RowSel, 5)
        MskFimVig.Text = .TextMatrix(grGrid.RowSel, 6)
        TxRubrica.Text = .TextMatrix(grGrid.RowSel, 10)
        ' Column 10 must hold a number, since CShort converts it to look up the rubric name.
        TxRubricaNome.Text = oModObj.CR_fGetRubNome(P_EmpRubrica, CShort(.TextMatrix(grGrid.RowSel, 10)))
        TxFornecedor.Text = .TextMatrix(grGrid.RowSel, 12)
        TxFornecedorNome.Text = .TextMatrix(grGrid.RowSel, 13)
        TxBeneficio.Text = .TextMatrix(grGrid.RowSel, 14)
        TxBeneficioNome.Text = .TextMatrix(grGrid.RowSel, 15)

        ' Extending ColSel to the last column highlights the whole row.
        .ColSel = .Cols - 1

        ' The reimbursement and co-participation grids are loaded only after the detail fields
        ' above are filled, because both queries read them.
        sLimpaGridRe()
        sMostraGridRe()

        sLimpaGridCo()
        sMostraGridCo()

        ' The entry frames start disabled and both include flags are reset, so the next edit
        ' begins from the include buttons.
        sLimpaTelaRe()
        frReembolso.Enabled = False
        cmdExcluiReemb.Enabled = False
        cmdIncluiReemb.Enabled = True
        iIdIncluiRE = False

        sLimpaTelaCo()
        frCoparticipacao.Enabled = False
        cmdExcluiCopart.Enabled = False
        cmdIncluiCopart.Enabled = True
        iIdIncluiCO = False
      End If
    End With
  End Sub
  ''' <summary>
  ''' Resets grGrid to 16 columns with one header row. Columns 4, 7, 12 and 14 have zero width, so
  ''' they keep the raw payroll type, characteristic, provider code and benefit code hidden.
  ''' grGrid_Click reads these back.
  ''' </summary>
  Public Sub sLimpaGrid()

    With grGrid

      .Clear()
      .Rows = .Height / 235
      .Cols = 16
      .FixedRows = 1
      .FixedCols = 0
      .ColWidth(0) = 300
      .ColWidth(1) = 2500
      .ColWidth(2) = 1000
      .ColWidth(3) = 600
      .ColWidth(4) = 0
      .ColWidth(5) = 1000
      .ColWidth(6) = 1000


      .ColWidth(7) = 0
      .ColWidth(8) = 700
      .ColWidth(9) = 1000


      .ColWidth(10) = 700
      .ColWidth(11) = 1000
      .ColWidth(12) = 0
      .ColWidth(13) = 1400
      .ColWidth(14) = 0
      .ColWidth(15) = 1400
      .FixedAlignment(0) = 4
      .FixedAlignment(1) = 4
      .FixedAlignment(2) = 4
      .FixedAlignment(3) = 4
      .FixedAlignment(4) = 4
      .FixedAlignment(5) = 4
      .FixedAlignment(6) = 4
      .FixedAlignment(7) = 4
      .FixedAlignment(8) = 4
      .FixedAlignment(9) = 4
      .FixedAlignment(10) = 4
      .FixedAlignment(11) = 4
      .FixedAlignment(12) = 4
      .FixedAlignment(13) = 4
      .FixedAlignment(14) = 4
      .FixedAlignment(15) = 4

      ' Row 0 receives the header captions, and the hidden columns get empty ones.
      .Row = 0

      .Col = 0
      .Text = "#"


      .Col = 1
      .Text = "Denom. Beneficiário"

      .Col = 2
      .Text = "Competência"

      .Col = 3
      .Text = "Folha"

      .Col = 4
      .Text = ""

      .Col = 5
      .Text = "Inic. Vig."

      .Col = 6
      .Text = "Fim Vig."

      .Col = 7
      .Text = ""

      .Col = 8
      .Text = "Carac."

      .Col = 9
      .Text = "Dt Pagto"

      .Col = 10
      .Text = "Rubrica"

      .Col = 11
      .Text = "Valor"

      .Col = 12
      .Text = ""

      .Col = 13
      .Text = "Fornecedor"

      .Col = 14
      .Text = ""

      .Col = 15
      .Text = "Benefício"

    End With

  End Sub

End Class
