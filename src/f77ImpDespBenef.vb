' Deletes one imported batch of beneficiary health-plan charges, identified by its identification
' code, for a single payroll competence, sheet type and characteristic. There are three modes:
' monthly fees, reimbursements and copayments. The four write-only properties set the filters, and
' every query here reads them. Choosing an option calls CarregaIdentMov, which fills the batch
' combo; the process button then runs the deletion. For reimbursements and copayments, each
' summary row in FICHAFINANC_DETALHE_BENEF first has the batch's amounts subtracted through
' sGeraTotEvBenef, using the shared dset cursor, before the batch's detail rows in
' FICHAFINANC_DETALHE_BENEF_CORE are deleted.
Imports VB = Microsoft.VisualBasic

Imports ADODB

Friend Class f77ImpDespBenef

    Private oFBn As o77FichaFinDetBenef = New o77FichaFinDetBenef
    Private oFBnCR As o77FichaFinDetBnCoRe = New o77FichaFinDetBnCoRe
    ''' <summary>
    ''' Outer cursor over summary rows. sGeraTotEvBenef takes its WHERE key from the current row, so
    ''' dset must sit on a valid row, before MoveNext, whenever that method runs.
    ''' </summary>
    Private dset As Recordset
    ''' <summary>
    ''' Inner cursor over the selected batch's detail rows for the person and dependent of the
    ''' current dset row. It is reopened and closed on every outer iteration.
    ''' </summary>
    Private dsetF As Recordset

    ''' <summary>
    ''' These filter values are concatenated straight into SQL. mCodFolha already has its quotes
    ''' doubled by its setter, so it goes inside quoted literals without further escaping.
    ''' </summary>
    Private mCodFolha As String = ""
    Private mCompet As Integer
    Private mDtInicVigencia As Date
    Private mCaracFolha As Short

    ''' <summary>
    ''' Index 0 selects monthly fees, index 1 reimbursements (finTpEvento=1) and index 2 copayments
    ''' (finTpEvento=2). This mapping is shared by cmdProcessa_Click and CarregaIdentMov.
    ''' </summary>
    Public opTipoImportacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    ''' <summary>
    ''' Overwrites totals on the summary row whose full key is the current dset row. pModo 1 writes
    ''' both reimbursement columns. Any other value writes only the copayment column, so the unused
    ''' amounts may be passed as zero.
    ''' </summary>
    Public Sub sGeraTotEvBenef(ByVal pModo As Short, ByVal pVrReembAtu As Double, ByVal pVrReembAnt As Double, ByVal pVrCopart As Double)

        Dim vSql As String = ""

        On Error GoTo L1

        vSql = "UPDATE FICHAFINANC_DETALHE_BENEF SET "
        If pModo = 1 Then
            ' Each amount goes through CStr and then CR_DesformatVlr before it is concatenated as
            ' a literal.
            vSql = vSql & "finVlrReembAnoAtu = " & oLib.CR_DesformatVlr(CStr(pVrReembAtu)) & ","
            vSql = vSql & "finVlrReembAnoAnt = " & oLib.CR_DesformatVlr(CStr(pVrReembAnt))
        Else
            vSql = vSql & "finVlrCoParticipacao = " & oLib.CR_DesformatVlr(CStr(pVrCopart))
        End If
        vSql = vSql & " WHERE "
        ' The key comes from dset, not from parameters, so calling this after dset has been closed
        ' or has moved past EOF would update nothing or raise an error.
        vSql = vSql & " finCodPessoa = " & dset.Fields("finCodPessoa").Value
        vSql = vSql & " AND finNroDependente = " & dset.Fields("finNroDependente").Value
        vSql = vSql & " AND finTipoFolha ='" & dset.Fields("finTipoFolha").Value & "'"
        vSql = vSql & " AND finTipoFolhaSecund ='" & dset.Fields("finTipoFolhaSecund").Value & "'"
        vSql = vSql & " AND finDataCompet = " & dset.Fields("finDataCompet").Value
        ' Only the date is formatted for the database class. Numeric key columns go in raw, and
        ' the two sheet-type text columns are wrapped in quotes.
        vSql = vSql & " AND finDtInicVigencia = " & oLib.CR_FormatData(CStr(dset.Fields("finDtInicVigencia").Value), HSIS.BDClasse)
        vSql = vSql & " AND finCaracFolha = " & dset.Fields("finCaracFolha").Value
        vSql = vSql & " AND finCodigoRubrica = " & dset.Fields("finCodigoRubrica").Value

        HSIS.BDConexao.Execute(vSql)

L0:
        Exit Sub

L1:
        ' The error is logged together with the SQL text built so far, then Resume L0 leaves the
        ' method quietly so the caller's loop goes on.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: sGeraTotEvBenef.: " & vSql)
        Resume L0
        Resume

    End Sub

    ''' <summary>
    ''' Fills cbIdMov with the distinct non-blank identification codes for the current filters.
    ''' pTipoProcesso 1 reads the summary table. 2 reads detail rows with finTpEvento=1, and any
    ''' other value reads detail rows with finTpEvento=2.
    ''' </summary>
    Public Sub CarregaIdentMov(ByRef pTipoProcesso As Short)

        Dim vSql As String = ""

        On Error GoTo L1

        vSql = ""

        ' Cleared first so that switching modes never mixes codes from different tables or event
        ' types.
        Call cbIdMov.Clear()

        If pTipoProcesso = 1 Then

            vSql = "SELECT DISTINCT finCodigoIdentificacao FROM FICHAFINANC_DETALHE_BENEF "
            vSql = vSql & " WHERE "
            vSql = vSql & " finDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND finCaracFolha=" & mCaracFolha
            ' The vigência filter is ">=", so every row whose start date is on or after
            ' mDtInicVigencia matches, not only that exact date.
            vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND finCodPessoa IN "
            vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
            vSql = vSql & " WHERE "
            vSql = vSql & " fihDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
            vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            ' The subquery limits results to people whose header row for the same competence and
            ' sheet belongs to the current company.
            vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

            Dim d As Recordset = HSIS.BDConexao.Execute(vSql, , 0)

            While Not d.EOF

                ' Null and whitespace-only codes are skipped, so they never appear in the list and
                ' cannot be chosen for deletion.
                If IsDBNull(d.Fields("finCodigoIdentificacao").Value) Then
                    GoTo L10
                ElseIf Trim(d.Fields("finCodigoIdentificacao").Value) = "" Then
                    GoTo L10
                End If

                cbIdMov.AddItem((d.Fields("finCodigoIdentificacao").Value), -1)

L10:

                d.MoveNext()

                ' Yields to the message loop on each row so the form stays responsive while large
                ' result sets are read.
                VBLibrary.VB6Methods.DoEvents6()

            End While

            d.Close()

            ' The button is disabled before the count check, so an empty result leaves it off.
            ' When codes exist, the first one is selected and the button is enabled.
            cmdProcessa.Enabled = False

            If cbIdMov.ListCount <= 0 Then Exit Sub

            cbIdMov.ListIndex = 0

            cmdProcessa.Enabled = True

        Else

            vSql = "SELECT DISTINCT finCodigoIdentificacao FROM FICHAFINANC_DETALHE_BENEF_CORE"
            vSql = vSql & " WHERE "
            vSql = vSql & " finDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND finCaracFolha=" & mCaracFolha
            vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            ' 2 means reimbursement (event type 1). Every other value here, in practice 3, means
            ' copayment (event type 2).
            If pTipoProcesso = 2 Then
                vSql = vSql & " AND finTpEvento=1"
            Else
                vSql = vSql & " AND finTpEvento=2"
            End If
            vSql = vSql & " AND finCodPessoa IN "
            vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
            vSql = vSql & " WHERE "
            vSql = vSql & " fihDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
            vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

            Dim d As Recordset = HSIS.BDConexao.Execute(vSql, , 0)

            While Not d.EOF

                If IsDBNull(d.Fields("finCodigoIdentificacao").Value) Then
                    GoTo L20
                ElseIf Trim(d.Fields("finCodigoIdentificacao").Value) = "" Then
                    GoTo L20
                End If

                cbIdMov.AddItem((d.Fields("finCodigoIdentificacao").Value), -1)

L20:

                d.MoveNext()

                VBLibrary.VB6Methods.DoEvents6()

            End While

            d.Close()

            cmdProcessa.Enabled = False

            If cbIdMov.ListCount <= 0 Then Exit Sub

            cbIdMov.ListIndex = 0

            cmdProcessa.Enabled = True

        End If

L0:
        Exit Sub

L1:
        ' Errors are shown to the user under the caption "CarregaLotesMovimento" and the method
        ' returns, leaving the combo in whatever state it had reached.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CarregaLotesMovimento", 0)
        Resume L0

    End Sub

    Public WriteOnly Property CR_CodFolha() As String
        Set(ByVal Value As String)
            ' Doubles single quotes so the value stays a single SQL literal; for example, A'B is
            ' stored as A''B.
            mCodFolha = Replace(Value, "'", "''")
        End Set
    End Property

    ''' <summary>
    ''' Nothing checks that these four filters were set before an option is clicked. Unset values
    ''' leave Date and numeric defaults in the SQL.
    ''' </summary>
    Public WriteOnly Property CR_DtInicVigencia() As DateTime
        Set(ByVal Value As DateTime)
            mDtInicVigencia = Value
        End Set
    End Property

    Public WriteOnly Property CR_Compet() As Integer
        Set(ByVal Value As Integer)
            mCompet = Value
        End Set
    End Property

    Public WriteOnly Property CR_CaracFolha() As Short
        Set(ByVal Value As Short)
            mCaracFolha = Value
        End Set
    End Property

    ''' <summary>
    ''' Validates the chosen mode and batch code, runs that mode's deletion, writes an audit entry,
    ''' and then resets the UI.
    ''' </summary>
    Private Sub cmdProcessa_Click() Handles cmdProcessa.Click

        Dim vSql As String = ""
        Dim vVlrExcFam As Double
        Dim vVlrExcFamAnt As Double
        Dim vVlrCopart As Double
        Dim vMsg As String = ""

        On Error GoTo L0

        ' A mode must be chosen, and a batch code must be selected. A missing selection returns
        ' without a message.
        If opTipoImportacao(0).Value = False And opTipoImportacao(1).Value = False And opTipoImportacao(2).Value = False Then
            VBLibrary.VB6Methods.MsgBox6("Selecione o tipo de exclusão de lote a ser utilizado!", MsgBoxStyle.Critical, "Aviso")
            Exit Sub
        End If
        If cbIdMov.ListIndex < 0 Then Exit Sub

        ' Only the monthly-fee mode asks for confirmation, because it also removes the linked
        ' detail rows of every event type.
        If opTipoImportacao(0).Value = True Then
            vMsg = "Na exclusão de mensalidades, os reembolsos e coparticipações também são excluídos"
            vMsg = vMsg & " porque estes são vinculados à mensalidade, necessitando de nova importação."
            vMsg = vMsg & " Segue exclusão?"
            If VBLibrary.VB6Methods.MsgBox6(vMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub
        End If

        lblMens.Caption = "Aguarde! Excluíndo Lote de Importação..."
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        If opTipoImportacao(0).Value = True Then

            ' The detail rows are deleted first. The subquery finds people who have a summary row
            ' carrying this batch code by joining the summary table to the header, and then all of
            ' their detail rows in the period are removed, whatever code those rows carry.
            vSql = "DELETE FROM FICHAFINANC_DETALHE_BENEF_CORE"
            vSql = vSql & " WHERE "
            vSql = vSql & " finDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND finCaracFolha=" & mCaracFolha
            vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND finCodPessoa IN "
            vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_DETALHE_BENEF,FICHAFINANC_HEADER"
            vSql = vSql & " WHERE "
            vSql = vSql & " fihCodPessoa = finCodPessoa"
            vSql = vSql & " AND fihDataCompet = finDataCompet"
            vSql = vSql & " AND fihTipoFolhaSecund = finTipoFolhaSecund"
            vSql = vSql & " AND fihCaracFolha = finCaracFolha"
            vSql = vSql & " AND fihDtInicVigencia = finDtInicVigencia"
            vSql = vSql & " AND fihDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
            vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND finCodigoIdentificacao = '" & Replace(cbIdMov.Text, "'", "''") & "'"
            vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

            ' The order matters. If the summary rows were deleted first, the subquery above would
            ' find no one and the detail rows would remain.
            HSIS.BDConexao.Execute(vSql)

            ' The summary rows that carry the selected batch code are then removed for the same
            ' filters and company.
            vSql = "DELETE FROM FICHAFINANC_DETALHE_BENEF "
            vSql = vSql & " WHERE "
            vSql = vSql & " finDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND finCaracFolha=" & mCaracFolha
            vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND finCodigoIdentificacao='" & Replace(cbIdMov.Text, "'", "''") & "'"
            vSql = vSql & " AND finCodPessoa IN "
            vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
            vSql = vSql & " WHERE "
            vSql = vSql & " fihDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
            vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

            HSIS.BDConexao.Execute(vSql)

            ' Audit entries record the mode and the batch code after the deletes have run.
            oAudit.CR_Registra("Exclusão de Lotes de Importação (Mensalidades): " & cbIdMov.Text)

        ElseIf opTipoImportacao(1).Value = True Then

            ' Reimbursement mode. Every summary row in the period is read, not only those carrying
            ' this batch code, because the batch is identified on the detail rows.
            vSql = "SELECT *  FROM FICHAFINANC_DETALHE_BENEF "
            vSql = vSql & " WHERE "
            vSql = vSql & " finDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND finCaracFolha=" & mCaracFolha
            vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND finCodPessoa IN "
            vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
            vSql = vSql & " WHERE "
            vSql = vSql & " fihDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
            vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

            dset = HSIS.BDConexao.Execute(vSql, , 0)

            While Not dset.EOF

                vSql = "SELECT * FROM FICHAFINANC_DETALHE_BENEF_CORE"
                vSql = vSql & " WHERE "
                ' The detail rows are matched by person and dependent. The deletion key does not
                ' include finTipoFolha or finCodigoRubrica.
                vSql = vSql & " finCodPessoa = " & dset.Fields("finCodPessoa").Value
                vSql = vSql & " AND finNroDependente = " & dset.Fields("finNroDependente").Value
                vSql = vSql & " AND finDataCompet=" & CStr(mCompet)
                vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
                vSql = vSql & " AND finCaracFolha=" & mCaracFolha
                vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
                vSql = vSql & " AND finCodigoIdentificacao='" & Replace(cbIdMov.Text, "'", "''") & "'"
                vSql = vSql & " AND finTpEvento=1"
                vSql = vSql & " AND finCodPessoa IN "
                vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
                vSql = vSql & " WHERE "
                vSql = vSql & " fihDataCompet=" & CStr(mCompet)
                vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
                vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
                vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
                vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

                dsetF = HSIS.BDConexao.Execute(vSql, , 0)

                If Not dsetF.EOF Then

                    ' Starts from the stored totals and subtracts each batch row. For example, a
                    ' current-year total of 500 with batch rows of 200 and 100 becomes 200.
                    vVlrExcFam = oLib.CR_fFormataValor(dset.Fields("finVlrReembAnoAtu").Value)
                    vVlrExcFamAnt = oLib.CR_fFormataValor(dset.Fields("finVlrReembAnoAnt").Value)

                    While Not dsetF.EOF
                        vVlrExcFam = vVlrExcFam - oLib.CR_fFormataValor(dsetF.Fields("finVlrReembAnoAtu").Value)
                        vVlrExcFamAnt = vVlrExcFamAnt - oLib.CR_fFormataValor(dsetF.Fields("finVlrReembAnoAnt").Value)
                        dsetF.MoveNext()
                        VBLibrary.VB6Methods.DoEvents6()
                    End While

                    ' A negative result is clamped to zero. For example, 500 minus a single batch
                    ' row of 600 gives -100, which is stored as 0.
                    If vVlrExcFam < 0 Then vVlrExcFam = 0
                    If vVlrExcFamAnt < 0 Then vVlrExcFamAnt = 0

                    ' Called only when this person and dependent had rows in the batch, so other
                    ' summary rows keep their totals. It must run before dset.MoveNext because it
                    ' reads the key from dset.
                    sGeraTotEvBenef(1, vVlrExcFam, vVlrExcFamAnt, 0)

                End If

                ' Closed on every iteration, including iterations that found nothing, because it
                ' is reassigned on the next pass.
                dsetF.Close()

                dset.MoveNext()

                VBLibrary.VB6Methods.DoEvents6()

            End While

            dset.Close()

            ' The batch's reimbursement detail rows are deleted only after all totals have been
            ' adjusted, since the adjustment loop needs to read them.
            vSql = "DELETE FROM FICHAFINANC_DETALHE_BENEF_CORE"
            vSql = vSql & " WHERE "
            vSql = vSql & " finDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND finCaracFolha=" & mCaracFolha
            vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND finCodigoIdentificacao='" & Replace(cbIdMov.Text, "'", "''") & "'"
            vSql = vSql & " AND finTpEvento=1"
            vSql = vSql & " AND finCodPessoa IN "
            vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
            vSql = vSql & " WHERE "
            vSql = vSql & " fihDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
            vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

            HSIS.BDConexao.Execute(vSql)

            oAudit.CR_Registra("Exclusão de Lotes de Importação (Reembolso): " & cbIdMov.Text)

        ElseIf opTipoImportacao(2).Value = True Then

            ' Copayment mode follows the same adjust-then-delete order as reimbursement mode,
            ' using finTpEvento=2 and the copayment column.
            vSql = "SELECT *  FROM FICHAFINANC_DETALHE_BENEF "
            vSql = vSql & " WHERE "
            vSql = vSql & " finDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND finCaracFolha=" & mCaracFolha
            vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND finCodPessoa IN "
            vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
            vSql = vSql & " WHERE "
            vSql = vSql & " fihDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
            vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

            dset = HSIS.BDConexao.Execute(vSql, , 0)

            While Not dset.EOF

                vSql = "SELECT * FROM FICHAFINANC_DETALHE_BENEF_CORE"
                vSql = vSql & " WHERE "
                vSql = vSql & " finCodPessoa = " & dset.Fields("finCodPessoa").Value
                vSql = vSql & " AND finNroDependente = " & dset.Fields("finNroDependente").Value
                vSql = vSql & " AND finDataCompet=" & CStr(mCompet)
                vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
                vSql = vSql & " AND finCaracFolha=" & mCaracFolha
                vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
                vSql = vSql & " AND finCodigoIdentificacao='" & Replace(cbIdMov.Text, "'", "''") & "'"
                vSql = vSql & " AND finTpEvento=2"
                vSql = vSql & " AND finCodPessoa IN "
                vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
                vSql = vSql & " WHERE "
                vSql = vSql & " fihDataCompet=" & CStr(mCompet)
                vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
                vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
                vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
                vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

                dsetF = HSIS.BDConexao.Execute(vSql, , 0)

                If Not dsetF.EOF Then

                    ' For example, a stored copayment of 80 with batch rows of 30 and 20 becomes
                    ' 30. If the batch rows sum to more than 80, the result is clamped to 0 below.
                    vVlrCopart = oLib.CR_fFormataValor(dset.Fields("finVlrCoParticipacao").Value)

                    While Not dsetF.EOF
                        vVlrCopart = vVlrCopart - oLib.CR_fFormataValor(dsetF.Fields("finVlrCoParticipacao").Value)
                        dsetF.MoveNext()
                        VBLibrary.VB6Methods.DoEvents6()
                    End While

                    If vVlrCopart < 0 Then vVlrCopart = 0

                    ' pModo 2 selects the copayment branch of sGeraTotEvBenef, so the two
                    ' reimbursement arguments are ignored.
                    sGeraTotEvBenef(2, 0, 0, vVlrCopart)

                End If

                dsetF.Close()

                dset.MoveNext()

                VBLibrary.VB6Methods.DoEvents6()

            End While

            dset.Close()

            vSql = "DELETE FROM FICHAFINANC_DETALHE_BENEF_CORE"
            vSql = vSql & " WHERE "
            vSql = vSql & " finDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND finTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND finCaracFolha=" & mCaracFolha
            vSql = vSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND finCodigoIdentificacao='" & Replace(cbIdMov.Text, "'", "''") & "'"
            vSql = vSql & " AND finTpEvento=2"
            vSql = vSql & " AND finCodPessoa IN "
            vSql = vSql & " (SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
            vSql = vSql & " WHERE "
            vSql = vSql & " fihDataCompet=" & CStr(mCompet)
            vSql = vSql & " AND fihTipoFolhaSecund='" & mCodFolha & "'"
            vSql = vSql & " AND fihCaracFolha=" & mCaracFolha
            vSql = vSql & " AND fihDtInicVigencia >= " & oLib.CR_FormatData(CStr(mDtInicVigencia), HSIS.BDClasse)
            vSql = vSql & " AND fihCodEmpresa='" & HSIS.CodEmpresa & "')"

            HSIS.BDConexao.Execute(vSql)

            oAudit.CR_Registra("Exclusão de Lotes de Importação (Coparticipação): " & cbIdMov.Text)

        End If

        ' The selection is cleared but the list is not reloaded, so the code that was just deleted
        ' stays in the combo.
        cbIdMov.ListIndex = -1

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        lblMens.Caption = ""

        Exit Sub

' Errors are logged and the pointer is restored, but lblMens keeps its "please wait" caption.
' Statements that already ran stay committed because no transaction wraps them.
L0:
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exclusão de Lotes de Importação")

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

        Resume

    End Sub

    ''' <summary>
    ''' Only the toolbar button with key "SAI" does anything here: it closes the form.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado

        On Error GoTo L0

        If Button.Key <> "SAI" Then Exit Sub

        VBLibrary.VB6Methods.Unload6(Me)

        Exit Sub

L0:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    ''' <summary>
    ''' Centers the form, configures the toolbar and passes the shared connection to the two helper
    ''' objects. With an empty list the button is disabled, so nothing can run until a mode loads
    ''' codes.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        On Error GoTo L0
        CR77LibView.CR_s76CenterForm(Me)
        Me.CRTBAR1.CR_SetBarra("000000000")
        oFBn.BD = HSIS.BDConexao
        oFBn.TipoBanco = HSIS.BDClasse
        oFBnCR.BDConexao = HSIS.BDConexao
        oFBnCR.BDClasse = HSIS.BDClasse
        If cbIdMov.ListCount > 0 Then
            cbIdMov.ListIndex = 0
        Else
            cmdProcessa.Enabled = False
        End If

        Exit Sub

L0:
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exclusão de Lotes de Importação")
        cmdProcessa.Enabled = False

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub

    ''' <summary>
    ''' The Index argument is ignored. The list is reloaded for whichever option is checked, and
    ''' when neither of the first two is checked, copayment mode (3) is loaded.
    ''' </summary>
    Private Sub opTipoImportacao_Click(ByRef Index As Short)

        Dim vTipoProcesso As Short

        If opTipoImportacao(0).Value = True Then
            vTipoProcesso = 1
            CarregaIdentMov(vTipoProcesso)
        ElseIf opTipoImportacao(1).Value = True Then
            vTipoProcesso = 2
            CarregaIdentMov(vTipoProcesso)
        Else
            vTipoProcesso = 3
            CarregaIdentMov(vTipoProcesso)
        End If

    End Sub

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' InitializeComponents builds opTipoImportacao from the three buttons in order 000, 001, 002,
    ''' so each array index matches the mode mapping used throughout the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opTipoImportacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTipoImportacao_000, opTipoImportacao_001, opTipoImportacao_002})
        MyBase.ObjectIsInitializing = False
    End Sub
#End Region
End Class
