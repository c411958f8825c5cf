' Reads and writes rows of the FICHAFINANC_DETALHE_BENEF table for one person. Rows are keyed by
' person, dependant, sheet type, secondary sheet type, competence, start of validity, sheet
' characteristic and rubric code. A caller sets BD and then TipoBanco, fills the key properties,
' and calls MontaSet to load the first matching row (joined with RUBRICA) into the fields, then
' LeProximo to walk the rest. Salva, SalvaDireto, GeraTotEvBenef, Exclui and ExcluiGeral build SQL
' text from those same fields. Results come back through Retorno, with errors passed to
' oErr.CR_TrataErros, while SalvaDireto keeps a statement buffer across calls that a final call
' with mode 9 flushes.
Imports VBLibrary.VB6Methods

Friend Class o77FichaFinDetBenef
    Implements IDisposable

	''' <summary>
	''' Connection supplied through BD; every statement runs on it, and this class never opens or
	''' closes it.
	''' </summary>
	Private mvarCn As ADODB.Connection = Nothing
	''' <summary>
	''' Recordset left open by MontaSet; its cursor is shared by sMoveDados and LeProximo, and it is
	''' closed before a new query and on dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Status code of the last operation, taken from eRetorno and exposed through Retorno; callers
	''' must check it because failures do not raise.
	''' </summary>
	Private mvarRetorno As Short 
	''' <summary>
	''' Besides the date format passed to oLib, this value decides whether SalvaDireto batches
	''' inserts (SQL Server and Oracle) or runs each one at once.
	''' </summary>
	Private mvarTipoBanco As Short 'Variável para guardar o Tipo de Banco de Dados (1- Sql-Server; 2-Oracle; 3-AS400)
	''' <summary>
	''' When True, MontaSet ignores the key fields except the person and filters by the payment-date
	''' range instead.
	''' </summary>
	Private mvarTotalSet As Boolean
	
	'Criado em 20/03/2006
	Private mvarCustomID As String = ""
    '---
	
	Private mfinCodPessoa As Integer
	Private mfinNroDependente As Short
	Private mfinTipoFolha As String = ""
	Private mfinTipoFolhaSecund As String = ""
	Private mfinDataCompet As Integer
	''' <summary>
	''' Date fields are Object so they can hold either a date read from the database or "" when the
	''' column was null; the save methods turn a blank back into NULL.
	''' </summary>
	Private mfinDtInicVigencia As Object
	Private mfinDtFimVigencia As Object
	Private mfinCaracFolha As Short
	Private mfinCodigoRubrica As Short
	Private mfinValorMonetario As Double
	Private mfinDataPagto As Object
	Private mfinCodFornecedor As String = ""
	Private mfinCodBeneficio As String = ""
	''' <summary>
	''' Compared with eIntegracao.mnuItensBoletim in MontaSet to decide whether the upper validity
	''' bound is applied.
	''' </summary>
	Private mvarTipoInterno As Short
	''' <summary>
	''' Filled from the RUBRICA join in sMoveDados and exposed read-only; none of the save methods
	''' write these values back.
	''' </summary>
	Private mvarDenominacao As String = ""
	Private mvarTipo As String = ""
	Private mvarComposicao As String = ""
	Private mvarTipoOrdem As Short
	
	'Acrescentado em 23/08/2004
	Private mfinBenefCPF As String = ""
	''' <summary>
	''' Stored as Object for the same reason as the validity dates: "" stands for a missing birth
	''' date.
	''' </summary>
	Private mfinBenefDataNascimento As Object
	Private mfinBenefCPFTitular As String = ""
	Private mfinCodigoIdentificacao As String = ""
	Private mfinCodigoIdentificacaoTipo As Short
	'---

    'Acrescentados em 02/06/2006
    Private mfinDtInicPagamento As Object
    ''' <summary>
    ''' The payment-date range is read only by MontaSet in TotalSet mode; both properties are
    ''' write-only.
    ''' </summary>
    Private mfinDtFimPagamento As Object
    '---

    'Acrescentado em 26/10/2006
    Private mControleQuebra As Integer
    ''' <summary>
    ''' SqlDr accumulates the INSERT statements of SalvaDireto and mControleQuebra counts how many
    ''' are waiting; both are reset by the BD setter and after every flush.
    ''' </summary>
    Private SqlDr As String = ""
    '---
	
	'Acrescentado em 06/02/2007
	Private mfinVlrReembAnoAtu As Double
	Private mfinVlrReembAnoAnt As Double
	Private mfinVlrCoParticipacao As Double
	'--------------------------
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mfinCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mfinCodPessoa = Value
		End Set
	End Property
	
	Public Property NroDependente() As Short
		Get
			NroDependente = mfinNroDependente
		End Get
		Set(ByVal Value As Short)
			mfinNroDependente = Value
		End Set
	End Property
	
	Public Property TipoFolha() As String
		Get
			TipoFolha = mfinTipoFolha
		End Get
		Set(ByVal Value As String)
			mfinTipoFolha = Value
		End Set
	End Property
	
	Public ReadOnly Property Denominacao() As String
		Get
			Denominacao = mvarDenominacao
		End Get
	End Property
	
	Public ReadOnly Property Tipo() As String
		Get
			Tipo = mvarTipo
		End Get
	End Property
	
	Public ReadOnly Property Composicao() As String
		Get
			Composicao = mvarComposicao
		End Get
	End Property
	
	Public Property TipoFolhaSecund() As String
		Get
			TipoFolhaSecund = mfinTipoFolhaSecund
		End Get
		Set(ByVal Value As String)
			mfinTipoFolhaSecund = Value
		End Set
	End Property
	
	Public Property DataCompet() As Integer
		Get
			DataCompet = mfinDataCompet
		End Get
		Set(ByVal Value As Integer)
			mfinDataCompet = Value
		End Set
	End Property
	
	'Foi alterado em 02/06/2006 - INCIDENTE: 3-50038-3886
	Public WriteOnly Property DtInicPagamento() As Object
		Set(ByVal Value As Object)
			mfinDtInicPagamento = Value
		End Set
	End Property
	
	Public Property DtInicVigencia() As Object
		Get
			DtInicVigencia = mfinDtInicVigencia
		End Get
		Set(ByVal Value As Object)
			mfinDtInicVigencia = Value
		End Set
	End Property
	
	'Foi alterado em 02/06/2006 - INCIDENTE: 3-50038-3886
	Public WriteOnly Property DtFimPagamento() As Object
		Set(ByVal Value As Object)
			mfinDtFimPagamento = Value
		End Set
	End Property
	
	Public Property DtFimVigencia() As Object
		Get
			DtFimVigencia = mfinDtFimVigencia
		End Get
		Set(ByVal Value As Object)
			mfinDtFimVigencia = Value
		End Set
	End Property
	
	Public Property CaracFolha() As Short
		Get
			CaracFolha = mfinCaracFolha
		End Get
		Set(ByVal Value As Short)
			mfinCaracFolha = Value
		End Set
	End Property
	
	Public Property CodigoRubrica() As Short
		Get
			CodigoRubrica = mfinCodigoRubrica
		End Get
		Set(ByVal Value As Short)
			mfinCodigoRubrica = Value
		End Set
	End Property
	
	Public Property ValorMonetario() As Double
		Get
			ValorMonetario = mfinValorMonetario
		End Get
		Set(ByVal Value As Double)
			mfinValorMonetario = Value
		End Set
	End Property
	
	'Acrescentados em 06/02/2007
	Public Property VlrReembAnoAtu() As Double
		Get
			VlrReembAnoAtu = mfinVlrReembAnoAtu
		End Get
		Set(ByVal Value As Double)
			mfinVlrReembAnoAtu = Value
		End Set
	End Property
	
	Public Property VlrReembAnoAnt() As Double
		Get
			VlrReembAnoAnt = mfinVlrReembAnoAnt
		End Get
		Set(ByVal Value As Double)
			mfinVlrReembAnoAnt = Value
		End Set
	End Property
	
	Public Property VlrCoParticipacao() As Double
		Get
			VlrCoParticipacao = mfinVlrCoParticipacao
		End Get
		Set(ByVal Value As Double)
			mfinVlrCoParticipacao = Value
		End Set
	End Property
	'----------------------------
	
	Public Property DataPagto() As Object
		Get
			DataPagto = mfinDataPagto
		End Get
		Set(ByVal Value As Object)
			mfinDataPagto = Value
		End Set
	End Property
	
	Public Property BenefDataNascimento() As Object
		Get
			BenefDataNascimento = mfinBenefDataNascimento
		End Get
		Set(ByVal Value As Object)
			mfinBenefDataNascimento = Value
		End Set
	End Property
	
	Public Property CodFornecedor() As String
		Get
			CodFornecedor = mfinCodFornecedor
		End Get
		Set(ByVal Value As String)
			mfinCodFornecedor = Value
		End Set
	End Property
	
	Public Property CodBeneficio() As String
		Get
			CodBeneficio = mfinCodBeneficio
		End Get
		Set(ByVal Value As String)
			mfinCodBeneficio = Value
		End Set
	End Property
	
	Public Property BenefCPF() As String
		Get
			BenefCPF = mfinBenefCPF
		End Get
		Set(ByVal Value As String)
			mfinBenefCPF = Value
		End Set
	End Property
	
	Public Property BenefCPFTitular() As String
		Get
			BenefCPFTitular = mfinBenefCPFTitular
		End Get
		Set(ByVal Value As String)
			mfinBenefCPFTitular = Value
		End Set
	End Property
	
	Public Property CodigoIdentificacao() As String
		Get
			CodigoIdentificacao = mfinCodigoIdentificacao
		End Get
		Set(ByVal Value As String)
			mfinCodigoIdentificacao = Value
		End Set
	End Property
	
	Public Property CodigoIdentificacaoTipo() As Short
		Get
			CodigoIdentificacaoTipo = mfinCodigoIdentificacaoTipo
		End Get
		Set(ByVal Value As Short)
			mfinCodigoIdentificacaoTipo = Value
		End Set
	End Property
	
	'Acrescentados em 20/03/2006
	Public WriteOnly Property CustomID() As String
		Set(ByVal Value As String)
			mvarCustomID = Value
		End Set
	End Property
	'---------------------------
	
	Public WriteOnly Property TipoInterno() As Short
		Set(ByVal Value As Short)
			mvarTipoInterno = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoOrdem() As Short
		Set(ByVal Value As Short)
			mvarTipoOrdem = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
            ' Assigning a connection discards the batch state, so TipoBanco must be set after BD;
            ' in the other order the "Begin " prefix written by TipoBanco is wiped out.
            mControleQuebra = 0
            SqlDr = ""
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short 

        Get
            ' Holds the eRetorno code from the most recent call; a method that does not assign it
            ' on success leaves the previous value in place.
            Retorno = mvarRetorno
        End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoBanco() As Short 

		Set(ByVal Value As Short)
			mvarTipoBanco = Value
			
			'Acrescentado em 26/10/2006 - Para Parâmetrização Switch Oracle/Sql
			If mvarTipoBanco = eDBTbFormat.eSQLServer Then
                SqlDr = "Begin "
			End If
		End Set
	End Property

    'Duplica as aspas simples de um texto que vai dentro de uma SQL
    Private Function fSqlTexto(ByVal pTexto As String) As String
        ' A Nothing value becomes an empty string so the caller's surrounding quotes still form a
        ' valid literal.
        If pTexto Is Nothing Then
            fSqlTexto = ""
        Else
            ' Doubling quotes keeps the text inside its literal, e.g. it's becomes it''s.
            fSqlTexto = Replace(pTexto, "'", "''")
        End If
    End Function
	
    ''' <summary>
    ''' Runs the query for the current key or payment range, keeps the recordset open and loads its
    ''' first row into the fields; success is reported by sMoveDados, not here.
    ''' </summary>
    Public Sub MontaSet()
        Dim strSQL As String = ""

        ' Checked before the error handler is armed, so a missing connection produces a message
        ' box and BDNaoInf instead of a logged external error.
        If mvarCn Is Nothing Then
            MsgBox6("o77FichaFinDetBenef:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = eRetorno.BDNaoInf
            Exit Sub
        End If

        On Error GoTo Erro_Rotina

        ' Closing the previous recordset first lets the same instance be queried again without
        ' leaving the old cursor open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        strSQL = "SELECT FICHAFINANC_DETALHE_BENEF.*, rubDenominacao, rubTipo, rubComposicao "
        strSQL = strSQL & " FROM FICHAFINANC_DETALHE_BENEF, RUBRICA "
        strSQL = strSQL & " WHERE finCodPessoa = " & mfinCodPessoa

        ' The join with RUBRICA supplies the rubric name, type and composition; rows whose rubric
        ' code has no RUBRICA entry are not returned.
        strSQL = strSQL & " AND finCodigoRubrica = rubCodigoRubrica"

        If Not mvarTotalSet Then
            ' Key mode matches dependant, competence, secondary sheet type and characteristic
            ' exactly, but does not filter by finTipoFolha, so rows of every sheet type for that
            ' key come back together.
            strSQL = strSQL & " AND finNroDependente = " & mfinNroDependente
            strSQL = strSQL & " AND finDataCompet=" & mfinDataCompet
            strSQL = strSQL & " AND finTipoFolhaSecund='" & fSqlTexto(mfinTipoFolhaSecund) & "'"
            strSQL = strSQL & " AND finCaracFolha=" & mfinCaracFolha

            '02/06/2006 - INCIDENTE: 3-50038-3886 - Troca da Data Pagto para
            'data inicial da vigência
            strSQL = strSQL & " AND finDtInicVigencia >= " & oLib.CR_FormatData(mfinDtInicVigencia, mvarTipoBanco)

            ' For the mnuItensBoletim integration only the lower bound applies, so rows valid past
            ' DtFimVigencia, or open-ended rows, are also returned.
            If mvarTipoInterno <> eIntegracao.mnuItensBoletim Then
                strSQL = strSQL & " AND finDtFimVigencia <= " & oLib.CR_FormatData(mfinDtFimVigencia, mvarTipoBanco)
            End If
            '----------
        Else
            ' Total mode returns every rubric of the person, all dependants and competences, whose
            ' payment date falls in the inclusive range.
            strSQL = strSQL & " AND finDataPagto >= " & oLib.CR_FormatData(mfinDtInicPagamento, mvarTipoBanco)
            strSQL = strSQL & " AND finDataPagto <= " & oLib.CR_FormatData(mfinDtFimPagamento, mvarTipoBanco)
        End If

        ' Rows are ordered by competence, secondary sheet type, dependant and rubric, which is the
        ' order LeProximo walks them.
        strSQL = strSQL & " ORDER BY finDataCompet, finTipoFolhaSecund, finNroDependente, finCodigoRubrica"

        ' An empty result sets NenhumRegistro and leaves the fields holding their previous values.
        mvarDset = mvarCn.Execute(strSQL)
        If mvarDset.EOF Then
            mvarRetorno = eRetorno.NenhumRegistro
            Exit Sub
        End If

        Call sMoveDados()

        Exit Sub

Erro_Rotina:
        Call oErr.CR_TrataErros(Err().Number, Err().Description, eLog.No, "Método: MontaSet")
        mvarRetorno = eRetorno.ErrExterno

    End Sub

    ''' <summary>
    ''' Inserts or updates one row by its full key; pModo says whether an insert is required,
    ''' allowed, or whether only an existing row may be changed.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim sSql As String = ""
        Dim rdoAux As ADODB.Recordset

        Const iINSERCAO As Short = 1
        Const iALTERACAO As Short = 0

        On Error GoTo Erro_Rotina

        ' The existence check matches all eight key columns exactly, the same key used by the
        ' UPDATE's WHERE clause.
        sSql = "SELECT * FROM FICHAFINANC_DETALHE_BENEF"
        sSql = sSql & " WHERE "
        sSql = sSql & " finCodPessoa = " & mfinCodPessoa
        sSql = sSql & " AND finNroDependente = " & mfinNroDependente
        sSql = sSql & " AND finTipoFolha ='" & fSqlTexto(mfinTipoFolha) & "'"
        sSql = sSql & " AND finTipoFolhaSecund ='" & fSqlTexto(mfinTipoFolhaSecund) & "'"
        sSql = sSql & " AND finDataCompet = " & mfinDataCompet
        sSql = sSql & " AND finDtInicVigencia = " & oLib.CR_FormatData(mfinDtInicVigencia, mvarTipoBanco)

        'Parâmetrizado em 23/08/2004
        sSql = sSql & " AND finCaracFolha = " & mfinCaracFolha
        sSql = sSql & " AND finCodigoRubrica = " & mfinCodigoRubrica

        rdoAux = mvarCn.Execute(sSql)

        ' No row found: eModo.iINSERCAO or eModo.iAUTOINSERCAO inserts, any other mode returns
        ' RegistroInexistente. Row found: any mode except eModo.iINSERCAO updates, so
        ' iAUTOINSERCAO behaves as insert-or-update, while iINSERCAO returns
        ' RegistroJaInclusoOutraRot. pModo is then reused to hold the local iINSERCAO/iALTERACAO
        ' choice.
        If rdoAux.EOF Then
            If pModo = eModo.iINSERCAO Or pModo = eModo.iAUTOINSERCAO Then
                pModo = iINSERCAO
            Else
                mvarRetorno = eRetorno.RegistroInexistente
                GoTo Sai_Rotina
            End If
        Else
            If pModo <> eModo.iINSERCAO Then
                pModo = iALTERACAO
            Else
                mvarRetorno = eRetorno.RegistroJaInclusoOutraRot
                GoTo Sai_Rotina
            End If
        End If

        If pModo = iINSERCAO Then
            ' The column list fixes the order of the VALUES below; a new column must be added at
            ' the same position in both.
            sSql = "INSERT INTO FICHAFINANC_DETALHE_BENEF("
            sSql = sSql & " finCodPessoa,"
            sSql = sSql & " finNroDependente,"
            sSql = sSql & " finTipoFolha,"
            sSql = sSql & " finTipoFolhaSecund,"
            sSql = sSql & " finDataCompet,"
            sSql = sSql & " finDtInicVigencia,"
            sSql = sSql & " finDtFimVigencia,"
            sSql = sSql & " finCaracFolha,"
            sSql = sSql & " finCodigoRubrica,"
            sSql = sSql & " finValorMonetario,"
            sSql = sSql & " finDataPagto,"
            sSql = sSql & " finCodFornecedor,"
            sSql = sSql & " finCodBeneficio,"
            sSql = sSql & " finBenefCPF,"
            sSql = sSql & " finBenefDataNascimento, finBenefCPFTitular" 'Acrescentados em 23/08/2004
            sSql = sSql & ", finCodigoIdentificacao"
            sSql = sSql & ", finCodigoIdentificacaoTipo, finVlrReembAnoAtu, finVlrReembAnoAnt, finVlrCoParticipacao"
            sSql = sSql & ")"
            sSql = sSql & " VALUES ("
            sSql = sSql & mfinCodPessoa & ","
            sSql = sSql & mfinNroDependente & ","
            sSql = sSql & "'" & fSqlTexto(mfinTipoFolha) & "',"
            sSql = sSql & "'" & fSqlTexto(mfinTipoFolhaSecund) & "',"
            sSql = sSql & mfinDataCompet & ","

            ' A blank date, which is what sMoveDados stores for NULL, is written as NULL; any
            ' other value is formatted by oLib for the current database type.
            If Trim(CStr(mfinDtInicVigencia)) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & oLib.CR_FormatDataEdit(mfinDtInicVigencia, mvarTipoBanco) & ","
            End If

            If Trim(CStr(mfinDtFimVigencia)) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & oLib.CR_FormatDataEdit(mfinDtFimVigencia, mvarTipoBanco) & ","
            End If

            sSql = sSql & mfinCaracFolha & ","
            sSql = sSql & mfinCodigoRubrica & ","
            sSql = sSql & oLib.CR_DesformatVlr(mfinValorMonetario) & ","

            If Trim(CStr(mfinDataPagto)) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & oLib.CR_FormatDataEdit(mfinDataPagto, mvarTipoBanco) & ","
            End If

            sSql = sSql & "'" & fSqlTexto(mfinCodFornecedor) & "',"
            sSql = sSql & "'" & fSqlTexto(mfinCodBeneficio) & "',"
            sSql = sSql & "'" & fSqlTexto(mfinBenefCPF) & "',"

            'Se data estiver em branco, no campo Data de Nascimento da Pessoa
            If Trim(CStr(mfinBenefDataNascimento)) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & oLib.CR_FormatDataEdit(mfinBenefDataNascimento, mvarTipoBanco) & ","
            End If

            sSql = sSql & "'" & fSqlTexto(mfinBenefCPFTitular) & "'"
            sSql = sSql & ",'" & fSqlTexto(mfinCodigoIdentificacao) & "'"
            sSql = sSql & "," & mfinCodigoIdentificacaoTipo
            ' The reimbursement totals and co-participation start at zero; GeraTotEvBenef fills
            ' them afterwards.
            sSql = sSql & ",0"
            sSql = sSql & ",0"
            sSql = sSql & ",0"
            sSql = sSql & ")"

        Else

            ' The UPDATE never rewrites the key columns, the identification code or the three
            ' totals. Its date tests use IsDate6, so any value that is not a date becomes NULL,
            ' whereas the INSERT writes NULL only for a blank value.
            sSql = "UPDATE FICHAFINANC_DETALHE_BENEF SET "

            If Not IsDate6(mfinDtFimVigencia) Then
                sSql = sSql & "finDtFimVigencia = NULL,"
            Else
                sSql = sSql & "finDtFimVigencia = " & oLib.CR_FormatDataEdit(mfinDtFimVigencia, mvarTipoBanco) & ","
            End If

            If Not IsDate6(mfinDataPagto) Then
                sSql = sSql & "finDataPagto = NULL,"
            Else
                sSql = sSql & "finDataPagto = " & oLib.CR_FormatDataEdit(mfinDataPagto, mvarTipoBanco) & ","
            End If

            sSql = sSql & "finCodFornecedor = " & "'" & fSqlTexto(mfinCodFornecedor) & "',"
            sSql = sSql & "finCodBeneficio = " & "'" & fSqlTexto(mfinCodBeneficio) & "',"
            sSql = sSql & "finValorMonetario = " & oLib.CR_DesformatVlr(mfinValorMonetario) & ","
            sSql = sSql & "finBenefCPF = " & "'" & fSqlTexto(mfinBenefCPF) & "',"

            'Se data estiver em branco, no campo Data de Nascimento da Pessoa
            If Not IsDate6(mfinBenefDataNascimento) Then
                sSql = sSql & "finBenefDataNascimento = NULL,"
            Else
                sSql = sSql & "finBenefDataNascimento = " & oLib.CR_FormatDataEdit(mfinBenefDataNascimento, mvarTipoBanco) & ","
            End If

            sSql = sSql & "finBenefCPFTitular = " & "'" & fSqlTexto(mfinBenefCPFTitular) & "'"


            sSql = sSql & " WHERE "
            sSql = sSql & " finCodPessoa = " & mfinCodPessoa
            sSql = sSql & " AND finNroDependente = " & mfinNroDependente
            sSql = sSql & " AND finTipoFolha ='" & fSqlTexto(mfinTipoFolha) & "'"
            sSql = sSql & " AND finTipoFolhaSecund ='" & fSqlTexto(mfinTipoFolhaSecund) & "'"
            sSql = sSql & " AND finDataCompet = " & mfinDataCompet
            sSql = sSql & " AND finDtInicVigencia = " & oLib.CR_FormatData(mfinDtInicVigencia, mvarTipoBanco)

            'Parâmetrizado em 23/08/2004
            sSql = sSql & " AND finCaracFolha = " & mfinCaracFolha
            sSql = sSql & " AND finCodigoRubrica = " & mfinCodigoRubrica

        End If

        'SE FOR PARA O SERVIDOR, EXECUTA A SQL
        mvarCn.Execute(sSql)
        mvarRetorno = eRetorno.Sucesso

' Reached after a normal finish, after an early exit and, through Resume, after an error, so the
' check recordset is always released here.
Sai_Rotina:

        If Not rdoAux Is Nothing Then
            rdoAux.Close()
        End If

        rdoAux = Nothing

        Exit Sub

Erro_Rotina:
        Call oErr.CR_TrataErros(Err().Number, Err().Description, eLog.No, "Método: Salva Sql.: " & sSql)
        mvarRetorno = eRetorno.ErrExterno
        Resume Sai_Rotina

    End Sub
	
	''' <summary>
	''' Writes either the two reimbursement totals or the co-participation value onto the row with
	''' the current full key; the values are assigned, not added to what is stored.
	''' </summary>
	Public Sub GeraTotEvBenef(ByVal pModo As Short, ByVal pVrReembAtu As Double, ByVal pVrReembAnt As Double, ByVal pVrCopart As Double)
		Dim sSql As String = ""
		
		On Error GoTo Erro_Rotina
		
		sSql = "UPDATE FICHAFINANC_DETALHE_BENEF SET "

        'INSERIDO EM 06/02/2007, PARA SOMAR A COPARTICIPACAO NO CAMPO correto
        '-------------------------------------------------------------------------------------------
        If pModo = 1 Then
            sSql = sSql & "finVlrReembAnoAtu = " & oLib.CR_DesformatVlr(pVrReembAtu) & ","
            sSql = sSql & "finVlrReembAnoAnt = " & oLib.CR_DesformatVlr(pVrReembAnt)
        Else
            sSql = sSql & "finVlrCoParticipacao = " & oLib.CR_DesformatVlr(pVrCopart)
        End If
        '-------------------------------------------------------------------------------------------
		
		sSql = sSql & " WHERE "
		sSql = sSql & " finCodPessoa = " & mfinCodPessoa
		sSql = sSql & " AND finNroDependente = " & mfinNroDependente
		sSql = sSql & " AND finTipoFolha ='" & fSqlTexto(mfinTipoFolha) & "'"
		sSql = sSql & " AND finTipoFolhaSecund ='" & fSqlTexto(mfinTipoFolhaSecund) & "'"
		sSql = sSql & " AND finDataCompet = " & mfinDataCompet
		sSql = sSql & " AND finDtInicVigencia = " & oLib.CR_FormatData(mfinDtInicVigencia, mvarTipoBanco)
		
		'Parâmetrizado em 23/08/2004
		sSql = sSql & " AND finCaracFolha = " & mfinCaracFolha
		sSql = sSql & " AND finCodigoRubrica = " & mfinCodigoRubrica

		' Retorno is assigned only on error, so after a successful call it still holds the value
		' of the previous operation.
		mvarCn.Execute(sSql)
		
Sai_Rotina: 
		
		Exit Sub
		
Erro_Rotina: 
		Call oErr.CR_TrataErros(Err().Number, Err().Description, eLog.No, "Método: GeraTotEvBenef.: " & sSql)
		mvarRetorno = eRetorno.ErrExterno
		Resume Sai_Rotina
		
	End Sub
	
	''' <summary>
	''' Queues an INSERT for the current fields and, on SQL Server and Oracle, sends the inserts to
	''' the server in groups; pModo 9 is a flush request and inserts nothing.
	''' </summary>
	Public Sub SalvaDireto(ByVal pModo As Short)
        Dim sSql As String = ""
        Dim rdoAux As ADODB.Recordset
        Dim iModo As Short

        On Error GoTo Erro_Rotina

        ' Flush: any pending statements are executed and the buffer and counter are reset to their
        ' initial state for the current database type.
        If pModo = 9 Then

            If mvarTipoBanco = eDBTbFormat.eSQLServer Or mvarTipoBanco = eDBTbFormat.eORACLE Then
                ' A buffer holding only the opening "Begin " has no statements, so nothing is sent
                ' to the server.
                If Trim(SqlDr) <> "" And UCase(Trim(SqlDr)) <> "BEGIN" Then
                    If mvarTipoBanco = eDBTbFormat.eSQLServer Then
                        SqlDr = SqlDr & "End;"
                    End If
                    mvarCn.Execute(SqlDr)
                End If
                mvarRetorno = eRetorno.Sucesso
                SqlDr = ""
                If mvarTipoBanco = eDBTbFormat.eSQLServer Then
                    SqlDr = "Begin "
                End If
                mControleQuebra = 0

            Else
                mvarRetorno = eRetorno.Sucesso
                SqlDr = ""
                mControleQuebra = 0
            End If

            GoTo Sai_Rotina
        End If

        ' Duplicate check against the full key; it only sees rows already written to the database,
        ' not inserts still waiting in SqlDr.
        sSql = "SELECT * FROM FICHAFINANC_DETALHE_BENEF"
        sSql = sSql & " WHERE "
        sSql = sSql & " finCodPessoa = " & mfinCodPessoa
        sSql = sSql & " AND finNroDependente = " & mfinNroDependente
        sSql = sSql & " AND finTipoFolha ='" & fSqlTexto(mfinTipoFolha) & "'"
        sSql = sSql & " AND finTipoFolhaSecund ='" & fSqlTexto(mfinTipoFolhaSecund) & "'"
        sSql = sSql & " AND finDataCompet = " & mfinDataCompet
        sSql = sSql & " AND finDtInicVigencia = " & oLib.CR_FormatData(mfinDtInicVigencia, mvarTipoBanco)

        'Parâmetrizado em 23/08/2004
        sSql = sSql & " AND finCaracFolha = " & mfinCaracFolha
        sSql = sSql & " AND finCodigoRubrica = " & mfinCodigoRubrica

        rdoAux = mvarCn.Execute(sSql)

        ' An existing row is never updated here: the call returns RegistroJaInclusoOutraRot and
        ' the buffer is left unchanged.
        If Not rdoAux.EOF Then
            mvarRetorno = eRetorno.RegistroJaInclusoOutraRot
            GoTo Sai_Rotina
        Else
            iModo = eModo.iINSERCAO
        End If

        If iModo = 1 Then
            If mvarTipoBanco = eDBTbFormat.eSQLServer Or mvarTipoBanco = eDBTbFormat.eORACLE Then
                ' Batching databases append to the buffer; for any other type the buffer is
                ' replaced so it holds just this one statement.
                SqlDr = SqlDr & "INSERT INTO FICHAFINANC_DETALHE_BENEF"
            Else
                SqlDr = "INSERT INTO FICHAFINANC_DETALHE_BENEF"
            End If

            ' Without a column list the values are matched to the table's columns by position, in
            ' the same order Salva names its columns.
            SqlDr = SqlDr & " VALUES ("
            SqlDr = SqlDr & mfinCodPessoa & ","
            SqlDr = SqlDr & mfinNroDependente & ","
            SqlDr = SqlDr & "'" & fSqlTexto(mfinTipoFolha) & "',"
            SqlDr = SqlDr & "'" & fSqlTexto(mfinTipoFolhaSecund) & "',"
            SqlDr = SqlDr & mfinDataCompet & ","

            If Trim(CStr(mfinDtInicVigencia)) = "" Then
                SqlDr = SqlDr & "NULL,"
            Else
                SqlDr = SqlDr & oLib.CR_FormatDataEdit(mfinDtInicVigencia, mvarTipoBanco) & ","
            End If

            If Trim(CStr(mfinDtFimVigencia)) = "" Then
                SqlDr = SqlDr & "NULL,"
            Else
                SqlDr = SqlDr & oLib.CR_FormatDataEdit(mfinDtFimVigencia, mvarTipoBanco) & ","
            End If


            SqlDr = SqlDr & mfinCaracFolha & ","
            SqlDr = SqlDr & mfinCodigoRubrica & ","
            SqlDr = SqlDr & oLib.CR_DesformatVlr(mfinValorMonetario) & ","

            If Trim(CStr(mfinDataPagto)) = "" Then
                SqlDr = SqlDr & "NULL,"
            Else
                SqlDr = SqlDr & oLib.CR_FormatDataEdit(mfinDataPagto, mvarTipoBanco) & ","
            End If

            SqlDr = SqlDr & "'" & fSqlTexto(mfinCodFornecedor) & "',"
            SqlDr = SqlDr & "'" & fSqlTexto(mfinCodBeneficio) & "',"
            SqlDr = SqlDr & "'" & fSqlTexto(mfinBenefCPF) & "',"

            'Se data estiver em branco, no campo Data de Nascimento da Pessoa
            If Trim(CStr(mfinBenefDataNascimento)) = "" Then
                SqlDr = SqlDr & "NULL,"
            Else
                SqlDr = SqlDr & oLib.CR_FormatDataEdit(mfinBenefDataNascimento, mvarTipoBanco) & ","
            End If

            SqlDr = SqlDr & "'" & fSqlTexto(mfinBenefCPFTitular) & "'"
            SqlDr = SqlDr & ",'" & fSqlTexto(mfinCodigoIdentificacao) & "'"
            SqlDr = SqlDr & "," & mfinCodigoIdentificacaoTipo
            SqlDr = SqlDr & ",0"
            SqlDr = SqlDr & ",0"
            SqlDr = SqlDr & ",0"
            SqlDr = SqlDr & ")"
        End If


        ' For database types other than SQL Server and Oracle each insert is executed immediately
        ' and nothing is kept in the buffer.
        If mvarTipoBanco <> eDBTbFormat.eSQLServer And mvarTipoBanco <> eDBTbFormat.eORACLE Then

            mvarCn.Execute(SqlDr)

            mvarRetorno = eRetorno.Sucesso

        Else
            ' The counter is increased before the test, so calls 1 to 39 only append with a
            ' semicolon, and the 40th appends, closes the block on SQL Server and executes all 40
            ' inserts at once.
            mControleQuebra = mControleQuebra + 1

            If mControleQuebra < 40 Then
                SqlDr = SqlDr & ";"
                mvarRetorno = eRetorno.Sucesso

            Else
                SqlDr = SqlDr & ";"
                If mvarTipoBanco = eDBTbFormat.eSQLServer Then
                    SqlDr = SqlDr & "End;"
                End If

                mvarCn.Execute(SqlDr)

                SqlDr = ""
                If mvarTipoBanco = eDBTbFormat.eSQLServer Then
                    SqlDr = "Begin "
                End If
                mControleQuebra = 0
                mvarRetorno = eRetorno.Sucesso
            End If
        End If

Sai_Rotina:

        If Not rdoAux Is Nothing Then
            rdoAux.Close()
        End If

        rdoAux = Nothing

        Exit Sub

Erro_Rotina:

        ' Errors are shown in a message box and also logged; the buffer is not cleared on this
        ' path.
        System.Windows.Forms.MessageBox.Show(Err.Description, "Aviso teste erro - SalvaDireto")

        Call oErr.CR_TrataErros(Err().Number, Err().Description, eLog.No, "Método: SalvaDireto")
        mvarRetorno = eRetorno.ErrExterno
        Resume Sai_Rotina
        Resume

    End Sub
	
	''' <summary>
	''' Copies the current recordset row into the fields, mapping NULL to 0 for numbers and "" for
	''' text and dates; MontaSet and LeProximo both rely on it to set Retorno to Sucesso.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo Erro_Methods
		
		If mvarDset Is Nothing Then
			mvarRetorno = eRetorno.NenhumRegistro
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = eRetorno.NenhumRegistro
			Exit Sub
		End If
		
		If IsDBNull(mvarDset.Fields("finCodPessoa").Value) Then
            mfinCodPessoa = 0
		Else
			mfinCodPessoa = mvarDset.Fields("finCodPessoa").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finNroDependente").Value) Then
            mfinNroDependente = 0
		Else
			mfinNroDependente = mvarDset.Fields("finNroDependente").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finTipoFolha").Value) Then
            mfinTipoFolha = ""
		Else
			mfinTipoFolha = mvarDset.Fields("finTipoFolha").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finTipoFolhaSecund").Value) Then
            mfinTipoFolhaSecund = ""
		Else
			mfinTipoFolhaSecund = mvarDset.Fields("finTipoFolhaSecund").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finDataCompet").Value) Then
            mfinDataCompet = 0
		Else
			mfinDataCompet = mvarDset.Fields("finDataCompet").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finDtInicVigencia").Value) Then
            mfinDtInicVigencia = ""
		Else
			mfinDtInicVigencia = mvarDset.Fields("finDtInicVigencia").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finDtFimVigencia").Value) Then
            mfinDtFimVigencia = ""
		Else
			mfinDtFimVigencia = mvarDset.Fields("finDtFimVigencia").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finCaracFolha").Value) Then
            mfinCaracFolha = 0
		Else
			mfinCaracFolha = mvarDset.Fields("finCaracFolha").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finCodigoRubrica").Value) Then
            mfinCodigoRubrica = 0
		Else
			mfinCodigoRubrica = mvarDset.Fields("finCodigoRubrica").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finValorMonetario").Value) Then
            mfinValorMonetario = 0
		Else
			' Monetary columns go through oLib.CR_fFormataValor before being stored in the Double
			' fields.
			mfinValorMonetario = oLib.CR_fFormataValor(mvarDset.Fields("finValorMonetario").Value)
		End If
		
		If IsDBNull(mvarDset.Fields("finDataPagto").Value) Then
            mfinDataPagto = ""
		Else
			mfinDataPagto = mvarDset.Fields("finDataPagto").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finCodFornecedor").Value) Then
            mfinCodFornecedor = ""
		Else
			mfinCodFornecedor = mvarDset.Fields("finCodFornecedor").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finCodBeneficio").Value) Then
            mfinCodBeneficio = ""
		Else
			mfinCodBeneficio = mvarDset.Fields("finCodBeneficio").Value
		End If
		
		If IsDBNull(mvarDset.Fields("rubDenominacao").Value) Then
            mvarDenominacao = ""
		Else
			mvarDenominacao = mvarDset.Fields("rubDenominacao").Value
		End If
		
		If IsDBNull(mvarDset.Fields("rubTipo").Value) Then
            mvarTipo = ""
		Else
			mvarTipo = mvarDset.Fields("rubTipo").Value
		End If
		
		If IsDBNull(mvarDset.Fields("rubComposicao").Value) Then
            mvarComposicao = ""
		Else
			mvarComposicao = mvarDset.Fields("rubComposicao").Value
		End If
		
		'Acrescentados estes campos em 23/08/2004
		If IsDBNull(mvarDset.Fields("finBenefCPF").Value) Then
            mfinBenefCPF = ""
		Else
			mfinBenefCPF = mvarDset.Fields("finBenefCPF").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finBenefDataNascimento").Value) Then
            mfinBenefDataNascimento = ""
		Else
			mfinBenefDataNascimento = mvarDset.Fields("finBenefDataNascimento").Value
		End If
		
		If IsDBNull(mvarDset.Fields("finBenefCPFTitular").Value) Then
            mfinBenefCPFTitular = ""
		Else
			mfinBenefCPFTitular = mvarDset.Fields("finBenefCPFTitular").Value
		End If
		
		' Concatenating with "" turns a NULL column into an empty string without an IsDBNull test.
		mfinCodigoIdentificacao = "" & mvarDset.Fields("finCodigoIdentificacao").Value
		' Prefixing "0" makes a NULL column read as "0" and so 0, and a stored 5 becomes "05",
		' which converts back to 5.
		mfinCodigoIdentificacaoTipo = 0 & mvarDset.Fields("finCodigoIdentificacaoTipo").Value
		'---
		
		'Acrescentados em 06/02/2007
		If IsDBNull(mvarDset.Fields("finVlrReembAnoAtu").Value) Then
            mfinVlrReembAnoAtu = 0
		Else
			mfinVlrReembAnoAtu = oLib.CR_fFormataValor(mvarDset.Fields("finVlrReembAnoAtu").Value)
		End If
		
		If IsDBNull(mvarDset.Fields("finVlrReembAnoAnt").Value) Then
            mfinVlrReembAnoAnt = 0
		Else
			mfinVlrReembAnoAnt = oLib.CR_fFormataValor(mvarDset.Fields("finVlrReembAnoAnt").Value)
		End If
		
		If IsDBNull(mvarDset.Fields("finVlrCoParticipacao").Value) Then
            mfinVlrCoParticipacao = 0
		Else
			mfinVlrCoParticipacao = oLib.CR_fFormataValor(mvarDset.Fields("finVlrCoParticipacao").Value)
		End If
		'---
		
		mvarRetorno = eRetorno.Sucesso
		
		Exit Sub
		
Erro_Methods: 
		Call oErr.CR_TrataErros(Err().Number, Err().Description, eLog.No, "Método: MoveDados")
		mvarRetorno = eRetorno.ErrExterno
		
	End Sub
	
	''' <summary>
	''' Deletes the rubric row for the current key from FICHAFINANC_DETALHE_BENEF and its matching
	''' row from FICHAFINANC_DETALHE_BENEF_CORE, as two separate statements.
	''' </summary>
	Public Sub Exclui()
        Dim sSql As String = ""

        On Error GoTo Erro_Rotina

        sSql = "DELETE FROM FICHAFINANC_DETALHE_BENEF "
        ' This first delete has no finTipoFolha filter, so it removes the rubric for every sheet
        ' type under the rest of the key.
        sSql = sSql & " WHERE finCodPessoa=" & mfinCodPessoa
        sSql = sSql & " AND finNroDependente=" & mfinNroDependente
        sSql = sSql & " AND finDataCompet=" & mfinDataCompet
        sSql = sSql & " AND finTipoFolhaSecund='" & fSqlTexto(mfinTipoFolhaSecund) & "'"
        sSql = sSql & " AND finCaracFolha=" & mfinCaracFolha

        ' The start date is compared with >=, so rows of the same rubric whose validity starts on
        ' or after DtInicVigencia are deleted as well, not only the exact row.
        sSql = sSql & " AND finDtInicVigencia >= " & oLib.CR_FormatData(mfinDtInicVigencia, mvarTipoBanco)

        sSql = sSql & " AND finCodigoRubrica = " & mfinCodigoRubrica

        mvarCn.Execute(sSql)

        ' The second table is matched on the exact eight-column key, with an equality test on the
        ' start date.
        sSql = "DELETE FROM FICHAFINANC_DETALHE_BENEF_CORE"
        sSql = sSql & " WHERE "
        sSql = sSql & " finCodPessoa = " & mfinCodPessoa
        sSql = sSql & " AND finNroDependente = " & mfinNroDependente
        sSql = sSql & " AND finTipoFolha ='" & fSqlTexto(mfinTipoFolha) & "'"
        sSql = sSql & " AND finTipoFolhaSecund ='" & fSqlTexto(mfinTipoFolhaSecund) & "'"
        sSql = sSql & " AND finDataCompet = " & mfinDataCompet
        sSql = sSql & " AND finDtInicVigencia = " & oLib.CR_FormatData(mfinDtInicVigencia, mvarTipoBanco)


        'Parâmetrizado em 23/08/2004
        sSql = sSql & " AND finCaracFolha = " & mfinCaracFolha
        sSql = sSql & " AND finCodigoRubrica = " & mfinCodigoRubrica

        ' If the first delete succeeds and this one fails, the first stays applied; Retorno then
        ' reports ErrExterno.
        mvarCn.Execute(sSql)
        mvarRetorno = eRetorno.Sucesso

        Exit Sub

Erro_Rotina:

        Call oErr.CR_TrataErros(Err().Number, Err().Description, eLog.No, "Método: Exclui")
        mvarRetorno = eRetorno.ErrExterno

    End Sub
	
	''' <summary>
	''' Deletes every rubric of every dependant for the person, competence, sheet type, secondary
	''' sheet type, characteristic and exact start of validity.
	''' </summary>
	Public Sub ExcluiGeral()
        Dim sSql As String = ""

        On Error GoTo Erro_Rotina

        sSql = "DELETE FROM FICHAFINANC_DETALHE_BENEF "
        sSql = sSql & " WHERE finCodPessoa=" & mfinCodPessoa

        sSql = sSql & " AND finDataCompet=" & mfinDataCompet
        sSql = sSql & " AND finTipoFolha='" & fSqlTexto(mfinTipoFolha) & "'"
        sSql = sSql & " AND finTipoFolhaSecund='" & fSqlTexto(mfinTipoFolhaSecund) & "'"
        sSql = sSql & " AND finCaracFolha=" & mfinCaracFolha

        sSql = sSql & " AND finDtInicVigencia = " & oLib.CR_FormatData(mfinDtInicVigencia, mvarTipoBanco)

        mvarCn.Execute(sSql)
        mvarRetorno = eRetorno.Sucesso

        Exit Sub

Erro_Rotina:

        Call oErr.CR_TrataErros(Err().Number, Err().Description, eLog.No, "Método: Exclui")
        mvarRetorno = eRetorno.ErrExterno

    End Sub
	
	''' <summary>
	''' Advances the recordset opened by MontaSet and loads the next row; reaching the end sets
	''' NenhumRegistro and leaves the fields holding the last row.
	''' </summary>
	Public Sub LeProximo()
		' Errors in this routine are ignored; errors while reading the row are handled and
		' reported inside sMoveDados.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = eRetorno.NenhumRegistro
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		
		If mvarDset.EOF Then
			mvarRetorno = eRetorno.NenhumRegistro
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
	End Sub

    Private Sub Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Releases the recordset only; errors while closing are ignored so that finalization and
    ''' Dispose do not fail.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        mvarDset = Nothing

    End Sub
	
	
	Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' The finalizer closes the recordset when Dispose was never called.
	''' </summary>
	Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
	End Sub

    ''' <summary>
    ''' After the recordset is closed the finalizer is suppressed, since it would only repeat the
    ''' same cleanup.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Only the recordset is closed and dropped; the connection is left to the caller.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
