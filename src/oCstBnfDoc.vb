' Maps one row of CST_BNF_PESSOA_DOC onto properties and builds and checks the identification
' string stored in that row. The row key is person code, dependant number and benefit code.
' Callers set BD, set TipoBanco to any value but -1, optionally set BDEsquema, and fill the key
' properties. They then call MontaSet and LeProximo to read rows, BuscaChave followed by Salva to
' write, or Exclui to delete, and read the outcome from Retorno. fGeraCodigo and fGeraCodigoSalvo
' assemble an identification from a three-character benefit prefix, the contract number, a
' sequence and a two-digit grade, and fCriticaIdentificacao checks an entered identification
' against those same parts.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Imports CR77LibLogin
Imports VBLibrary.VB6Methods


''' <summary>
''' Implements IDisposable so the recordset kept open between MontaSet and LeProximo is closed on
''' Dispose; the connection in mvarCn is never closed by this class.
''' </summary>
Friend Class oCstBnfDoc

    Implements IDisposable

    ''' <summary>
    ''' Set by BuscaChave to whether a row with the current key exists; Salva reads it to choose
    ''' INSERT or UPDATE and to refuse a pModo that does not fit.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' True once BuscaChave has finished without error, and Salva refuses to run while it is False.
    ''' Nothing here resets it after Salva or after the key properties change, so BuscaChave must be
    ''' run again whenever the key changes before the next Salva.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    ''' <summary>
    ''' Connection supplied by the caller through BD; every query and command in the class runs on
    ''' it.
    ''' </summary>
    Private mvarCn As Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo; it is closed before a new MontaSet and
    ''' on Dispose.
    ''' </summary>
    Private mvarDset As Recordset
    ''' <summary>
    ''' Status read through Retorno; written by MontaSet, sMoveDados, LeProximo, Salva, Exclui and
    ''' the missing-connection checks, while the generators and validators report through their
    ''' return values instead.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Starts at -1 to mean the database type is not set; most public routines stop with a message
    ''' while it is -1, and Salva passes it to the date formatting helpers.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Either empty or ending in a dot, because it is concatenated directly before table names in
    ''' the SQL text.
    ''' </summary>
    Private mvarBDEsquema As String

    'Prepara um texto para ser colocado entre aspas simples no comando SQL
    Private Function fTextoSql(ByVal pTexto As String) As String
        ' Doubling every single quote keeps the value inside one SQL string literal, e.g. a'b
        ' becomes a''b; callers still add the surrounding quotes themselves.
        Return Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Hands out the next sequence number from the counter row of benefit 001 in CST_BNF_CONTROLE:
    ''' it reads bncNroControle, adds one, writes the new value back and returns it. For example, a
    ''' stored 41 returns 42 and leaves 42 stored. Each successful call consumes a number even if
    ''' the caller never saves an identification with it, and any failure returns -1.
    ''' </summary>
    Public Function ProxIdentificacao() As Integer
        Dim bncNroControle As Integer

        Dim vSql As String = ""
        Dim RsSet As Recordset

        On Error GoTo TrataErro

        vSql = "SELECT * FROM CST_BNF_CONTROLE"
        vSql = vSql & " where BNCCODBENEFICIO='001'"
        RsSet = mvarCn.Execute(vSql, , 0)
        ' With no counter row the recordset is at EOF, and reading the field raises an error that
        ' sends control to TrataErro and a result of -1.
        bncNroControle = RsSet.Fields("bncNroControle").Value + 1
        ' Closing and clearing the recordset here lets the cleanup block skip it, since that block
        ' only closes a recordset that is not Nothing.
        RsSet.Close()
        RsSet = Nothing

        vSql = "UPDATE CST_BNF_CONTROLE "
        vSql = vSql & " SET BNCNROCONTROLE = " & bncNroControle
        vSql = vSql & " where BNCCODBENEFICIO='001'"

        ' The incremented value is written before returning, so the next caller starts from it.
        mvarCn.Execute(vSql)
        ProxIdentificacao = bncNroControle

FinalizaFuncao:
        ' Shared exit for the success and error paths.
        If Not RsSet Is Nothing Then RsSet.Close()
        RsSet = Nothing
        Exit Function

TrataErro:
        ' -1 is the failure marker that fGeraCodigo tests for before using the number.
        ProxIdentificacao = -1
        CR_TrataErros(Err.Number, Err.Description, 0, "oCstBnfDoc: ProxIdentificacao")
        Resume FinalizaFuncao
    End Function
    ''' <summary>
    ''' Person code; it is the first part of the row key and the filter for every contract, titular
    ''' and dependant lookup in the class.
    ''' </summary>
    Private mbpdCodPessoa As Integer
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mbpdCodPessoa
        End Get
        Set(ByVal vData As Integer)
            mbpdCodPessoa = vData
        End Set
    End Property
    'Critica a Identificação do Beneficiário com Contratro Anterior
    Public Function fCriticaIdentificacao() As Short

        ' Validates mbpdIdentificacao and returns 0 on a pass, or the negative code of the first
        ' failed check. -1 means another person or dependant holds the identification, and -2
        ' means no contract was found. -3 means the contract differs from characters 4-7. -4 means
        ' a dependant's titular has no identification, and -5 means characters 8-13 differ from
        ' the titular's. -6 means the dependant row is missing, -8 means no grade range was found,
        ' and -7 means the last two digits fall outside the grade range.
        Dim vSql As String = ""
        Dim vIdentificacao As String = ""
        Dim vNroContrato As String = ""
        Dim vAux1 As String
        Dim vAux2 As String
        Dim vTipoBeneficio As String
        Dim vSexoDependencia As String = ""

        Dim rsSet As Recordset

        ' These early exits leave the result at its default of 0; only the missing-connection exit
        ' also sets Retorno to 2.
        If mvarCn Is Nothing Then
            MsgBox6("oBenefDoc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Function
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oBenefDoc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo TrataErro

        fCriticaIdentificacao = 0

        ' First check: whether this exact identification is already stored on any row of the
        ' table.
        vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
        vSql = vSql & " WHERE "
        vSql = vSql & " bpdIdentificacao = '" & fTextoSql(mbpdIdentificacao) & "'"


        rsSet = mvarCn.Execute(vSql, , 0)

        If Not rsSet.EOF Then
            ' If the stored row belongs to the same person and dependant, the identification is
            ' already its own, and the function returns 0 without running any later check.
            If (rsSet.Fields("bpdCodPessoa").Value = mbpdCodPessoa) And (rsSet.Fields("BPDNRODEPENDENTE").Value = mbpdNroDependente) Then
                GoTo FinalizaFuncao
            Else
                fCriticaIdentificacao = CShort("-1")
                GoTo FinalizaFuncao
            End If
        Else
            ' No row holds the identification yet, so the contract is found by joining the
            ' person's external registration, their contract type and the benefit's contracts;
            ' only the first row returned is used.
            vSql = "SELECT * FROM " & mvarBDEsquema & "MATRICULA_EXTERNA,PESSOA_FUNC,CST_BNF_CONTRATOS"
            vSql = vSql & " WHERE "
            vSql = vSql & " mteCodPessoa = " & mbpdCodPessoa
            vSql = vSql & " AND mteCodPessoa = pfuCodPessoa"
            vSql = vSql & " AND mteCodEmpresa = cntCodEmpresa "
            vSql = vSql & " AND cntCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"
            vSql = vSql & " AND pfuTipoContrato = cntTipoContrato "

            rsSet.Close()
            rsSet = Nothing
            rsSet = mvarCn.Execute(vSql, , 0)

            If rsSet.EOF Then
                fCriticaIdentificacao = -2
                GoTo FinalizaFuncao
            Else
                vNroContrato = rsSet.Fields("cntNroContrato").Value
            End If

            ' Characters 4 to 7 must equal the contract number. For example, identification
            ' 272012300004210 passes with contract 0123, while contract 0456 gives -3.
            If vNroContrato <> Mid(mbpdIdentificacao, 4, 4) Then
                fCriticaIdentificacao = -3
                ' Copying the contract that was found into NroContrato lets the caller show or
                ' apply the expected value after a -3.
                mbpdNroContrato = vNroContrato
                GoTo FinalizaFuncao
            End If

        End If

        ' For a dependant, the titular's identification (dependant number 0, same benefit) is
        ' fetched; if the dependant's identification equals it, the check ends with 0 at this
        ' point.
        If mbpdNroDependente <> 0 Then

            vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
            vSql = vSql & " WHERE "
            vSql = vSql & " bpdCodPessoa = " & mbpdCodPessoa
            vSql = vSql & " AND bpdNroDependente = 0"
            vSql = vSql & " AND bpdCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"

            rsSet.Close()
            rsSet = mvarCn.Execute(vSql, , 0)

            If rsSet.EOF Then
                vIdentificacao = ""
            Else
                vIdentificacao = rsSet.Fields("bpdidentificacao").Value
            End If

            If vIdentificacao = mbpdIdentificacao Then
                GoTo FinalizaFuncao
            End If
        End If

        If mbpdNroDependente <> 0 Then

            If vIdentificacao = "" Then
                fCriticaIdentificacao = -4
                GoTo FinalizaFuncao
            Else

                ' Characters 8 to 13 hold the sequence that the titular and dependants share. For
                ' example, titular 272012300004200 and dependant 272012300004210 both give 000042,
                ' so they pass; any other sequence gives -5.
                If Mid(vIdentificacao, 8, 6) <> Mid(mbpdIdentificacao, 8, 6) Then
                    fCriticaIdentificacao = -5
                    GoTo FinalizaFuncao
                End If

            End If
        End If

        ' The dependant's sex and beneficiary type feed the grade lookup below; a missing
        ' DEPENDENTE row gives -6.
        If mbpdNroDependente <> 0 Then

            'Verificar se existe o dependente
            vSql = "SELECT * FROM " & mvarBDEsquema & "DEPENDENTE"
            vSql = vSql & " WHERE "
            vSql = vSql & " depCodPessoa = " & mbpdCodPessoa
            vSql = vSql & " AND depNroDepend = " & mbpdNroDependente

            rsSet.Close()
            rsSet = mvarCn.Execute(vSql, , 0)

            If rsSet.EOF Then
                fCriticaIdentificacao = -6
                GoTo FinalizaFuncao
            Else
                vSexoDependencia = rsSet.Fields("depSexoDepend").Value
                vTipoBeneficio = rsSet.Fields("depTipoBeneficiario").Value
            End If
        Else
            ' A titular uses beneficiary type 1; because vSexoDependencia stays empty for a
            ' titular, the grade lookup below also uses sex F.
            vTipoBeneficio = "1"
        End If

        ' Sex code 0 maps to M, and any other value, including an empty one, maps to F.
        If vSexoDependencia = "0" Then
            vAux1 = "M"
        Else
            vAux1 = "F"
        End If

        ' The grade row gives the allowed range for the last two digits for this benefit,
        ' beneficiary type and sex; with no row the result is -8.
        vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_GRAU_DEPENDENCIA"
        vSql = vSql & " WHERE "
        vSql = vSql & " gdpCodBeneficio = '" & fTextoSql(mbpdCodBeneficio) & "'"
        vSql = vSql & " AND gdpTipoBeneficiario = '" & vTipoBeneficio & "'"
        vSql = vSql & " AND gdpSexoBenef = '" & vAux1 & "'"

        rsSet.Close()
        rsSet = mvarCn.Execute(vSql, , 0)

        If rsSet.EOF Then
            fCriticaIdentificacao = CShort("-8")
            GoTo FinalizaFuncao
        End If

        vAux1 = rsSet.Fields("gdpGrauInicial").Value
        vAux2 = rsSet.Fields("gdpGrauFinal").Value

        ' Val turns both bounds and the two-digit suffix into numbers. For example, suffix 12
        ' against a range of 10 to 29 passes, while 05 (value 5) or 30 gives -7.
        If Not (Val(Right(mbpdIdentificacao, 2)) >= Val(vAux1) And Val(Right(mbpdIdentificacao, 2)) <= Val(vAux2)) Then
            fCriticaIdentificacao = -7
        End If

FinalizaFuncao:
        ' Shared exit for every path; it closes whichever recordset was opened last.
        If Not rsSet Is Nothing Then rsSet.Close()
        rsSet = Nothing
        Exit Function

TrataErro:
        ' After an error is reported, the function returns whatever result had been set before the
        ' failure, which is normally the 0 assigned at the start.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Critica Identificação")
        Resume FinalizaFuncao

    End Function

    ''' <summary>
    ''' Shorter check that tests only ownership (-1), contract existence (-2) and contract match
    ''' (-3), and has no titular, dependant or grade checks. It reads the contract from characters 7
    ''' to 11 of the identification instead of 4 to 7, and the same early exits with a result of 0
    ''' apply as in fCriticaIdentificacao.
    ''' </summary>
    Public Function fCriticaIdentificacaoARA() As Short

        Dim vSql As String = ""
        Dim vNroContrato As String = ""

        Dim rsSet As Recordset

        fCriticaIdentificacaoARA = 0

        If mvarCn Is Nothing Then
            MsgBox6("oBenefDoc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Function
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oBenefDoc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo TrataErro

        fCriticaIdentificacaoARA = 0

        vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
        vSql = vSql & " WHERE "
        vSql = vSql & " bpdIdentificacao = '" & fTextoSql(mbpdIdentificacao) & "'"


        rsSet = mvarCn.Execute(vSql, , 0)

        If Not rsSet.EOF Then
            If (rsSet.Fields("bpdCodPessoa").Value = mbpdCodPessoa) And (rsSet.Fields("BPDNRODEPENDENTE").Value = mbpdNroDependente) Then
                GoTo FinalizaFuncao
            Else
                ' This branch does not jump to the exit, but it reaches the same cleanup, because
                ' nothing follows the If block.
                fCriticaIdentificacaoARA = CShort("-1")
            End If
        Else
            vSql = "SELECT * FROM " & mvarBDEsquema & "MATRICULA_EXTERNA,PESSOA_FUNC,CST_BNF_CONTRATOS"
            vSql = vSql & " WHERE "
            vSql = vSql & " mteCodPessoa = " & mbpdCodPessoa
            vSql = vSql & " AND mteCodPessoa = pfuCodPessoa"
            vSql = vSql & " AND mteCodEmpresa = cntCodEmpresa "
            vSql = vSql & " AND cntCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"
            vSql = vSql & " AND pfuTipoContrato = cntTipoContrato "

            rsSet.Close()
            rsSet = mvarCn.Execute(vSql, , 0)

            If rsSet.EOF Then
                fCriticaIdentificacaoARA = -2
                GoTo FinalizaFuncao
            Else
                vNroContrato = rsSet.Fields("cntNroContrato").Value
            End If

            ' The comparison is between strings, so characters 7 to 11 must match the contract
            ' text exactly. For example, 00123 matches contract 00123 but not 0123.
            If vNroContrato <> Mid(mbpdIdentificacao, 7, 5) Then
                fCriticaIdentificacaoARA = -3
                mbpdNroContrato = vNroContrato
            End If

        End If

FinalizaFuncao:
        If Not rsSet Is Nothing Then rsSet.Close()
        rsSet = Nothing
        Exit Function

TrataErro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Critica Identificação")
        Resume FinalizaFuncao
    End Function
    'Função para buscar o numero do contrato atual.
    Public Function fBuscaNroContrato() As String
        ' Returns the contract number from the first row that joins the person's external
        ' registration, their contract type and the contracts of mbpdCodBeneficio, or an empty
        ' string when no row matches. There is no error handler, so a failing query raises
        ' straight to the caller, and neither BD nor TipoBanco is checked first.
        Dim vSql As String
        Dim vNroContrato As String
        Dim rsSet As Recordset

        vSql = "SELECT * FROM " & mvarBDEsquema & "MATRICULA_EXTERNA,PESSOA_FUNC,CST_BNF_CONTRATOS"
        vSql = vSql & " WHERE "
        vSql = vSql & " mteCodPessoa = " & mbpdCodPessoa
        vSql = vSql & " AND mteCodPessoa = pfuCodPessoa"
        vSql = vSql & " AND mteCodEmpresa = cntCodEmpresa "
        vSql = vSql & " AND cntCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"
        vSql = vSql & " AND pfuTipoContrato = cntTipoContrato "

        rsSet = mvarCn.Execute(vSql, , 0)

        If rsSet.EOF Then
            vNroContrato = ""
        Else
            vNroContrato = rsSet.Fields("cntNroContrato").Value
        End If

        rsSet.Close()
        fBuscaNroContrato = vNroContrato
        Exit Function

    End Function

    'Para ser executado com Identificação já salva.
    'Função para Gerar a Identificação do Beneficiário com Lista das coincidentes ordenadas por 
    'tipo de Beneficiario
    Public Function fGeraCodigoSalvo(ByVal pCodBeneficio As String) As String

        ' Proposes an identification for a person whose records are already saved. It returns
        ' either a code or one of these markers: -1 when the current identification is already
        ' stored or an error occurs, -9 when no contract exists, 2 for a dependant whose titular
        ' has no identification, -8 when the dependant row is missing, and -5 when no grade row
        ' exists. A titular reuses the stored titular identification or gets a new one, and a
        ' dependant keeps the titular's first 13 characters and takes a two-digit suffix chosen by
        ' the grade row's type code.
        Dim vSql As String = ""
        Dim RsSet As Recordset
        Dim vGrauInicial As Short
        Dim vNroContrato As String = ""
        Dim vIdentificacao As String = ""
        Dim vTipoBeneficio As String
        Dim vSexoDependencia As String = ""

        Dim vSexoBenef As String
        Dim vGrauDependencia As String
        Dim vAux As String = ""

        ' Benefit 001 uses prefix 272. Other codes are left-padded to three characters, so 5
        ' becomes 005 and 12 becomes 012, while a longer code such as 1234 keeps only its last
        ' three characters, 234.
        If pCodBeneficio = "001" Then
            vAux = "272"
        Else
            vAux = Right("000" & pCodBeneficio, 3)
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oBenefDoc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro


        ' Stops with -1 when the current identification already exists, so the routine only
        ' proposes identifications that are not yet in the table.
        vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
        vSql = vSql & " WHERE "
        vSql = vSql & " bpdIdentificacao = '" & fTextoSql(mbpdIdentificacao) & "'"

        RsSet = mvarCn.Execute(vSql, , 0)

        If Not RsSet.EOF Then
            fGeraCodigoSalvo = "-1"
            GoTo FinalizaFuncao
        Else

            vSql = "SELECT * FROM " & mvarBDEsquema & "MATRICULA_EXTERNA,PESSOA_FUNC,CST_BNF_CONTRATOS"
            vSql = vSql & " WHERE "
            vSql = vSql & " mteCodPessoa = " & mbpdCodPessoa
            vSql = vSql & " AND mteCodPessoa = pfuCodPessoa"
            vSql = vSql & " AND mteCodEmpresa = cntCodEmpresa "
            vSql = vSql & " AND cntCodBeneficio ='" & fTextoSql(pCodBeneficio) & "'"
            vSql = vSql & " AND pfuTipoContrato = cntTipoContrato "

            RsSet = mvarCn.Execute(vSql, , 0)

            If RsSet.EOF Then
                fGeraCodigoSalvo = "-9"
                GoTo FinalizaFuncao
            Else
                vNroContrato = RsSet.Fields("cntNroContrato").Value
            End If

            ' The titular row is looked up with mbpdCodBeneficio, while the contract query above
            ' used pCodBeneficio, so both should name the same benefit for the parts of the
            ' identification to agree.
            vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
            vSql = vSql & " WHERE "
            vSql = vSql & " bpdCodPessoa = " & mbpdCodPessoa
            vSql = vSql & " AND bpdNroDependente = 0"
            vSql = vSql & " AND bpdCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"

            RsSet = mvarCn.Execute(vSql, , 0)

            If RsSet.EOF Then
                vIdentificacao = ""
            Else
                vIdentificacao = RsSet.Fields("bpdidentificacao").Value
            End If

            If mbpdNroDependente = 0 Then
                If vIdentificacao = "" Then
                    ' The sequence part is the person code plus 300000 rather than a counter
                    ' value. For example, person 1234 with prefix 272 and contract 0123 gives
                    ' 272012330123400.
                    fGeraCodigoSalvo = vAux & vNroContrato & CStr(mbpdCodPessoa + 300000) & "00"
                Else
                    fGeraCodigoSalvo = vIdentificacao
                End If
            Else

                ' A dependant cannot get an identification before the titular has one; the marker
                ' 2 tells the caller so.
                If vIdentificacao = "" Then
                    fGeraCodigoSalvo = "2"
                    GoTo FinalizaFuncao
                End If

                vSql = "SELECT * FROM " & mvarBDEsquema & "DEPENDENTE"
                vSql = vSql & " WHERE "
                vSql = vSql & " depCodPessoa = " & mbpdCodPessoa
                vSql = vSql & " AND depNroDepend = " & mbpdNroDependente

                ' The dependant's sex and beneficiary type select the grade row below.
                RsSet = mvarCn.Execute(vSql, , 0)

                If RsSet.EOF Then
                    fGeraCodigoSalvo = "-8"
                    GoTo FinalizaFuncao
                Else
                    vSexoDependencia = RsSet.Fields("depSexoDepend").Value
                    vTipoBeneficio = RsSet.Fields("depTipoBeneficiario").Value
                End If

                If vSexoDependencia = "0" Then
                    vSexoBenef = "M"
                Else
                    vSexoBenef = "F"
                End If

                ' This grade row is chosen by beneficiary type and sex only, and its type code
                ' selects how the last two digits are produced.
                vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_GRAU_DEPENDENCIA"
                vSql = vSql & " WHERE "
                vSql = vSql & " gdpTipoBenef = '" & vTipoBeneficio & "'"
                vSql = vSql & " AND gdpSexodep = '" & vSexoBenef & "'"

                RsSet = mvarCn.Execute(vSql, , 0)

                If RsSet.EOF Then
                    fGeraCodigoSalvo = "-5"
                    GoTo FinalizaFuncao
                Else
                    'Uso o Field gdpTipoUnimed para identificar o tipo de negociacao
                    'Unimed de Pernambuco ou Unimed Nacional
                    'Tratar de forma diferente cada Unimed

                    Select Case RsSet.Fields("gdpTipoUnimed").Value

                        ' Fixed suffixes are appended to the first 13 characters (prefix, contract
                        ' and sequence): 09 for type 3, 01 for type 1, 50 for type 6 and 51 for
                        ' type 7.
                        Case 3      'Unimed S.S.
                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & "09"

                        Case 1      'Unimed Pernanbuco
                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & "01"

                        Case 4      'Unimed de Belo Horizonte (Anterior)

                            'Procurar as Duas Ultimas Posições
                            'Por Dependentes com o mesmo Grau de Dependência e menor que 50

                            vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_GRAU_DEPENDENCIA"
                            ' Collects every beneficiary type that shares this type code into a
                            ' quoted list for an IN clause. For example, rows A and B give
                            ' 'A','B', once the trailing comma is cut below.
                            vSql = vSql & " WHERE "
                            vSql = vSql & " gdpTipoUnimed = " & RsSet.Fields("gdpTipoUnimed").Value

                            RsSet = mvarCn.Execute(vSql, , 0)

                            vGrauDependencia = ""

                            While Not RsSet.EOF
                                vGrauDependencia = vGrauDependencia & "'" & RsSet.Fields("gdpTipoBenef").Value & "',"
                                RsSet.MoveNext()
                            End While

                            vGrauDependencia = Left(vGrauDependencia, Len6(vGrauDependencia) - 1)

                            ' HSIS.BDClasse picks the outer-join notation: 0 uses an ANSI LEFT
                            ' JOIN, 1 uses the (+) marker and any other value uses the *= marker.
                            ' All three forms select this person's dependants for the benefit that
                            ' have a type in the list and the same sex, sorted by identification.
                            If HSIS.BDClasse = 0 Then
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC LEFT JOIN DEPENDENTE ON "
                                vSql = vSql & "      (CST_BNF_PESSOA_DOC.bpdNroDependente = DEPENDENTE.depNroDepend) AND "
                                vSql = vSql & "      (CST_BNF_PESSOA_DOC.bpdCodPessoa = DEPENDENTE.depCodPessoa) "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            ElseIf HSIS.BDClasse = 1 Then
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC, DEPENDENTE "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"
                                vSql = vSql & "   AND   (CST_BNF_PESSOA_DOC.bpdNroDependente = DEPENDENTE.depNroDepend(+)"
                                vSql = vSql & "   AND    CST_BNF_PESSOA_DOC.bpdCodPessoa = DEPENDENTE.depCodPessoa(+))"
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            Else
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC, DEPENDENTE "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"

                                vSql = vSql & "   AND   (CST_BNF_PESSOA_DOC.bpdNroDependente*=DEPENDENTE.depNroDepend"
                                vSql = vSql & "   AND    CST_BNF_PESSOA_DOC.bpdCodPessoa*=DEPENDENTE.depCodPessoa)"

                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            End If
                            RsSet = mvarCn.Execute(vSql, , 0)
                            ' Suffix 10 is the default when the query returns no matching
                            ' dependants.
                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & "10"

                            ' Walks the sorted identifications against slots 10 to 29 and returns
                            ' the first slot whose number differs from the current row's last two
                            ' digits. For example, existing suffixes 10, 11 and 13 give 12.
                            ' Existing suffixes 10 and 11 also give 12, because the rows run out
                            ' at slot 12, which ends both the For and the While loops.
                            While Not RsSet.EOF

                                For vGrauInicial = 10 To 29
                                    If Not RsSet.EOF Then
                                        If CStr(vGrauInicial) <> Right(RsSet.Fields("bpdidentificacao").Value, 2) Then
                                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & CStr(vGrauInicial)
                                            GoTo FinalizaFuncao
                                        End If
                                        RsSet.MoveNext()
                                    Else
                                        fGeraCodigoSalvo = Left(vIdentificacao, 13) & CStr(vGrauInicial)
                                        Exit For
                                    End If

                                Next

                            End While

                        ' Same gap search as type 4, but over slots 30 to 49, with 30 as the
                        ' default when no dependants match.
                        Case 5      'Unimed de Belo Horizonte (Normais)

                            'Procurar as Duas Ultimas Posições
                            'Por Dependentes com o mesmo Grau de Dependência e entre 30 e 49

                            vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_GRAU_DEPENDENCIA"
                            vSql = vSql & " WHERE "
                            vSql = vSql & " gdpTipoUnimed = " & RsSet.Fields("gdpTipoUnimed").Value

                            RsSet = mvarCn.Execute(vSql, , 0)

                            vGrauDependencia = ""

                            While Not RsSet.EOF
                                vGrauDependencia = vGrauDependencia & "'" & RsSet.Fields("gdpTipoBenef").Value & "',"
                                RsSet.MoveNext()
                            End While

                            vGrauDependencia = Left(vGrauDependencia, Len6(vGrauDependencia) - 1)

                            If HSIS.BDClasse = 0 Then
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC LEFT JOIN DEPENDENTE ON "
                                vSql = vSql & "      (CST_BNF_PESSOA_DOC.bpdNroDependente = DEPENDENTE.depNroDepend) AND "
                                vSql = vSql & "      (CST_BNF_PESSOA_DOC.bpdCodPessoa = DEPENDENTE.depCodPessoa) "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            ElseIf HSIS.BDClasse = 1 Then
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC, DEPENDENTE "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"
                                vSql = vSql & "   AND   (CST_BNF_PESSOA_DOC.bpdNroDependente = DEPENDENTE.depNroDepend(+)"
                                vSql = vSql & "   AND    CST_BNF_PESSOA_DOC.bpdCodPessoa = DEPENDENTE.depCodPessoa(+))"
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            Else
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC, DEPENDENTE "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"

                                vSql = vSql & "   AND   (CST_BNF_PESSOA_DOC.bpdNroDependente*=DEPENDENTE.depNroDepend"
                                vSql = vSql & "   AND    CST_BNF_PESSOA_DOC.bpdCodPessoa*=DEPENDENTE.depCodPessoa)"

                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            End If
                            RsSet = mvarCn.Execute(vSql, , 0)
                            ' Default used when the ordered query returns no rows.
                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & "30"

                            While Not RsSet.EOF

                                For vGrauInicial = 30 To 49
                                    If Not RsSet.EOF Then
                                        If CStr(vGrauInicial) <> Right(RsSet.Fields("bpdidentificacao").Value, 2) Then
                                            'Identificação a Ser Retornada
                                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & CStr(vGrauInicial)
                                            GoTo FinalizaFuncao
                                        End If
                                        RsSet.MoveNext()
                                    Else
                                        'Identificação a Ser Retornada
                                        fGeraCodigoSalvo = Left(vIdentificacao, 13) & CStr(vGrauInicial)
                                        Exit For
                                    End If
                                Next

                            End While


                        Case 6      'Unimed de Belo Horizonte (Pré-Existência)

                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & "50"

                        Case 7      'Unimed de Belo Horizonte (Remido)

                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & "51"

                        ' Type 17 runs the same gap search over slots 90 to 94, with 90 as the
                        ' default.
                        Case 17

                            'Procurar as Duas Ultimas Posições
                            'Por Dependentes com o mesmo Grau de Dependência e la 90 ao 94

                            vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_GRAU_DEPENDENCIA"
                            vSql = vSql & " WHERE "
                            vSql = vSql & " gdpTipoUnimed = " & RsSet.Fields("gdpTipoUnimed").Value

                            RsSet = mvarCn.Execute(vSql, , 0)

                            vGrauDependencia = ""

                            While Not RsSet.EOF
                                vGrauDependencia = vGrauDependencia & "'" & RsSet.Fields("gdpTipoBenef").Value & "',"
                                RsSet.MoveNext()
                            End While

                            vGrauDependencia = Left(vGrauDependencia, Len6(vGrauDependencia) - 1)

                            If HSIS.BDClasse = 0 Then
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC LEFT JOIN DEPENDENTE ON "
                                vSql = vSql & "      (CST_BNF_PESSOA_DOC.bpdNroDependente = DEPENDENTE.depNroDepend) AND "
                                vSql = vSql & "      (CST_BNF_PESSOA_DOC.bpdCodPessoa = DEPENDENTE.depCodPessoa) "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            ElseIf HSIS.BDClasse = 1 Then
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC, DEPENDENTE "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"
                                vSql = vSql & "   AND   (CST_BNF_PESSOA_DOC.bpdNroDependente = DEPENDENTE.depNroDepend(+)"
                                vSql = vSql & "   AND    CST_BNF_PESSOA_DOC.bpdCodPessoa = DEPENDENTE.depCodPessoa(+))"
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            Else
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC, DEPENDENTE "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"

                                vSql = vSql & "   AND   (CST_BNF_PESSOA_DOC.bpdNroDependente*=DEPENDENTE.depNroDepend"
                                vSql = vSql & "   AND    CST_BNF_PESSOA_DOC.bpdCodPessoa*=DEPENDENTE.depCodPessoa)"

                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            End If
                            RsSet = mvarCn.Execute(vSql, , 0)
                            ' Two-digit slots compare directly with Right(...,2), because every
                            ' number from 90 to 99 already has two characters.
                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & "90"


                            While Not RsSet.EOF

                                For vGrauInicial = 90 To 94
                                    If Not RsSet.EOF Then
                                        If CStr(vGrauInicial) <> Right(RsSet.Fields("bpdidentificacao").Value, 2) Then
                                            'Identificação a Ser Retornada
                                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & CStr(vGrauInicial)
                                            GoTo FinalizaFuncao
                                        End If
                                        RsSet.MoveNext()
                                    Else
                                        'Identificação a Ser Retornada
                                        fGeraCodigoSalvo = Left(vIdentificacao, 13) & CStr(vGrauInicial)
                                        Exit For
                                    End If
                                Next

                            End While

                        ' Type 18 runs the same gap search over slots 95 to 99, with 95 as the
                        ' default.
                        Case 18

                            'Procurar as Duas Ultimas Posições
                            'Por Dependentes com o mesmo Grau de Dependência e la 95 ao 99

                            vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_GRAU_DEPENDENCIA"
                            vSql = vSql & " WHERE "
                            vSql = vSql & " gdpTipoUnimed = " & RsSet.Fields("gdpTipoUnimed").Value

                            RsSet = mvarCn.Execute(vSql, , 0)

                            vGrauDependencia = ""

                            While Not RsSet.EOF
                                vGrauDependencia = vGrauDependencia & "'" & RsSet.Fields("gdpTipoBenef").Value & "',"
                                RsSet.MoveNext()
                            End While

                            vGrauDependencia = Left(vGrauDependencia, Len6(vGrauDependencia) - 1)

                            If HSIS.BDClasse = 0 Then
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC LEFT JOIN DEPENDENTE ON "
                                vSql = vSql & "      (CST_BNF_PESSOA_DOC.bpdNroDependente = DEPENDENTE.depNroDepend) AND "
                                vSql = vSql & "      (CST_BNF_PESSOA_DOC.bpdCodPessoa = DEPENDENTE.depCodPessoa) "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            ElseIf HSIS.BDClasse = 1 Then
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC, DEPENDENTE "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"
                                vSql = vSql & "   AND   (CST_BNF_PESSOA_DOC.bpdNroDependente = DEPENDENTE.depNroDepend(+)"
                                vSql = vSql & "   AND    CST_BNF_PESSOA_DOC.bpdCodPessoa = DEPENDENTE.depCodPessoa(+))"
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            Else
                                vSql = "SELECT * "
                                vSql = vSql & "  FROM CST_BNF_PESSOA_DOC, DEPENDENTE "
                                vSql = vSql & " WHERE CST_BNF_PESSOA_DOC.bpdCodPessoa = " & mbpdCodPessoa
                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodPessoa = depCodPessoa "
                                vSql = vSql & "   AND DEPENDENTE.depTipoBeneficiario In (" & vGrauDependencia & ")"

                                vSql = vSql & "   AND   (CST_BNF_PESSOA_DOC.bpdNroDependente*=DEPENDENTE.depNroDepend"
                                vSql = vSql & "   AND    CST_BNF_PESSOA_DOC.bpdCodPessoa*=DEPENDENTE.depCodPessoa)"

                                vSql = vSql & "   AND CST_BNF_PESSOA_DOC.bpdCodBeneficio='" & fTextoSql(mbpdCodBeneficio) & "'"
                                vSql = vSql & "   AND DEPENDENTE.depSexoDepend = '" & vSexoDependencia & "'"
                                vSql = vSql & " ORDER BY bpdIdentificacao "
                            End If
                            RsSet = mvarCn.Execute(vSql, , 0)
                            ' Default used when no dependant of this sex and type group exists.
                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & "95"


                            While Not RsSet.EOF

                                For vGrauInicial = 95 To 99
                                    If Not RsSet.EOF Then
                                        If CStr(vGrauInicial) <> Right(RsSet.Fields("bpdidentificacao").Value, 2) Then
                                            'Identificação a Ser Retornada
                                            fGeraCodigoSalvo = Left(vIdentificacao, 13) & CStr(vGrauInicial)
                                            GoTo FinalizaFuncao
                                        End If
                                        RsSet.MoveNext()
                                    Else
                                        'Identificação a Ser Retornada
                                        fGeraCodigoSalvo = Left(vIdentificacao, 13) & CStr(vGrauInicial)
                                        Exit For
                                    End If
                                Next

                            End While
                        ' Any other type code returns -9, which Option Strict Off converts to the
                        ' string -9, the same marker used when no contract is found.
                        Case Else
                            fGeraCodigoSalvo = -9

                    End Select

                End If

            End If

        End If


FinalizaFuncao:
        ' Shared exit; it closes the most recently opened recordset.
        If Not RsSet Is Nothing Then RsSet.Close()
        RsSet = Nothing
        Exit Function

TrataErro:

        ' Any error returns -1, the same marker as an identification that is already stored.
        vGrauInicial = CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        fGeraCodigoSalvo = "-1"
        Resume FinalizaFuncao
    End Function
    'Função para Gerar a Identificação do Beneficiário com Lista de Beneficiários coincidentes
    Public Function fGeraCodigo(ByVal pCodBeneficio As String) As String

        ' Builds a new identification from live data: prefix, contract, a six-digit sequence and a
        ' two-digit grade. It returns -1 when the identification is already stored or an error
        ' occurs, -9 when there is no contract, and 2 when a dependant's titular has no
        ' identification. It returns -8 when the dependant row is missing, -5 when there is no
        ' grade row for the benefit, type and sex, and -6 when every grade in the range is taken.
        ' Setting Identificacao to GerarNova stops the titular's stored identification from being
        ' reused.
        Dim vSql As String = ""
        Dim RsSet As Recordset
        Dim vGrau As Short
        Dim vNroContrato As String = ""
        Dim vIdentificacao As String = ""
        Dim vTipoBeneficio As String
        Dim vSexoDependencia As String = ""

        Dim vSexoBenef As String = ""
        Dim vGrauFinal As String
        Dim vAux As String = ""
        Dim vNroSequencia As String
        Dim vAchou As Short

        ' The prefix rule matches fGeraCodigoSalvo: 001 gives 272, and other codes are padded or
        ' cut to three characters.
        If pCodBeneficio = "001" Then
            vAux = "272"
        Else
            vAux = Right("000" & pCodBeneficio, 3)
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oBenefDoc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        'Critica se já existe pessoa-doc-benef com esta identificação.
        vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
        ' The current Identificacao is searched for literally, so with GerarNova this looks for a
        ' row holding that text.
        vSql = vSql & " WHERE "
        vSql = vSql & " bpdIdentificacao = '" & fTextoSql(mbpdIdentificacao) & "'"
        RsSet = mvarCn.Execute(vSql, , 0)

        If Not RsSet.EOF Then
            'Se já existe não executa o comando, criando identificação nova.
            fGeraCodigo = "-1"
            GoTo FinalizaFuncao
        End If

        'Código da Pessoa.
        vSql = "SELECT * FROM " & mvarBDEsquema & "MATRICULA_EXTERNA,PESSOA_FUNC,CST_BNF_CONTRATOS"
        vSql = vSql & " WHERE "
        vSql = vSql & " mteCodPessoa = " & mbpdCodPessoa
        vSql = vSql & " AND mteCodPessoa = pfuCodPessoa"
        vSql = vSql & " AND mteCodEmpresa = cntCodEmpresa "
        vSql = vSql & " AND cntCodBeneficio ='" & fTextoSql(pCodBeneficio) & "'"
        vSql = vSql & " AND pfuTipoContrato = cntTipoContrato "

        RsSet = mvarCn.Execute(vSql, , 0)

        If RsSet.EOF Then
            fGeraCodigo = "-9"
            GoTo FinalizaFuncao
        Else
            vNroContrato = RsSet.Fields("cntNroContrato").Value
        End If


        ' With the sentinel GerarNova the titular identification is treated as empty, so a titular
        ' always draws a fresh counter value and a dependant gets marker 2.
        If Identificacao <> "GerarNova" Then


            'Código do beneficiário que já tenha sido BENEFICIÁRIO(TITULAR) se houver.
            vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
            vSql = vSql & " WHERE "
            vSql = vSql & " bpdCodPessoa = " & mbpdCodPessoa
            vSql = vSql & " AND bpdNroDependente = 0"
            vSql = vSql & " AND bpdCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"

            RsSet = mvarCn.Execute(vSql, , 0)

            If RsSet.EOF Then
                vIdentificacao = ""
            Else
                vIdentificacao = RsSet.Fields("bpdidentificacao").Value
            End If
        Else
            vIdentificacao = ""
        End If

        If mbpdNroDependente = 0 Then
            If vIdentificacao = "" Then
                ' The shared counter advances only here, when a titular has no stored
                ' identification; a -1 from ProxIdentificacao becomes marker -1.
                Dim vProxSeq As Integer = ProxIdentificacao()
                If vProxSeq = -1 Then
                    fGeraCodigo = "-1"
                    GoTo FinalizaFuncao
                End If
                ' The counter is left-padded to six digits. For example, 42 becomes 000042, which
                ' gives 272012300004200 for prefix 272 and contract 0123; a value above 999999
                ' keeps only its last six digits.
                vNroSequencia = Right("000000" & vProxSeq, 6)
                fGeraCodigo = vAux & vNroContrato & vNroSequencia & "00"
            Else
                ' A titular who already has an identification for this benefit gets it back
                ' unchanged, and no counter value is used.
                fGeraCodigo = vIdentificacao
            End If
        Else

            ' A dependant needs the titular's first 13 characters, so with no titular
            ' identification the routine returns marker 2.
            If vIdentificacao = "" Then
                fGeraCodigo = "2"
                GoTo FinalizaFuncao
            End If

            'Se já foi TITULAR.
            'Código do Dependente.
            vSql = "SELECT * FROM " & mvarBDEsquema & "DEPENDENTE"
            vSql = vSql & " WHERE "
            vSql = vSql & " depCodPessoa = " & mbpdCodPessoa
            vSql = vSql & " AND depNroDepend = " & mbpdNroDependente

            RsSet = mvarCn.Execute(vSql, , 0)


            If RsSet.EOF Then
                fGeraCodigo = "-8"
                GoTo FinalizaFuncao
            Else
                vSexoDependencia = RsSet.Fields("depSexoDepend").Value
                vTipoBeneficio = RsSet.Fields("depTipoBeneficiario").Value
            End If

            'Grau de dependência do dependente.
            If vSexoDependencia = "0" Then
                vSexoBenef = "M"
            Else
                vSexoBenef = "F"
            End If

            ' Unlike in fGeraCodigoSalvo, the grade row here is also filtered by benefit and
            ' supplies an explicit range of grades.
            vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_GRAU_DEPENDENCIA"
            vSql = vSql & " WHERE "
            vSql = vSql & " gdpCodBeneficio = '" & fTextoSql(pCodBeneficio) & "'"
            vSql = vSql & " AND gdpTipoBeneficiario = '" & vTipoBeneficio & "'"
            vSql = vSql & " AND gdpSexoBenef = '" & vSexoBenef & "'"

            RsSet = mvarCn.Execute(vSql, , 0)

            If RsSet.EOF Then
                fGeraCodigo = "-5"
                GoTo FinalizaFuncao
            Else
                Dim vGrauInicial As String
                vGrauInicial = RsSet.Fields("gdpGrauInicial").Value
                vGrauFinal = RsSet.Fields("gdpGrauFinal").Value

                vAchou = 0

                ' The string bounds convert to Short. Each grade is probed by looking for an
                ' active row (no exclusion date) of this person and benefit whose characters 14-15
                ' equal the padded grade, and the first grade with no such row is used. For
                ' example, with a range of 10 to 29 and active rows at 10 and 11, the suffix is
                ' 12; an excluded row does not block its grade.
                For vGrau = vGrauInicial To vGrauFinal

                    vSql = "SELECT * FROM CST_BNF_PESSOA_DOC "
                    vSql = vSql & " WHERE bpdCodPessoa = " & mbpdCodPessoa
                    vSql = vSql & "   AND bpdCodBeneficio = '" & fTextoSql(pCodBeneficio) & "'"
                    ' BDClasse 0 uses the mid function and other values use SUBSTR to take the
                    ' same two characters starting at position 14.
                    If HSIS.BDClasse = 0 Then
                        vSql = vSql & "   AND mid(BPDIDENTIFICACAO,14,2)= '" & Right("00" & vGrau, 2) & "'"
                    Else
                        vSql = vSql & "   AND SUBSTR(BPDIDENTIFICACAO,14,2)= '" & Right("00" & vGrau, 2) & "'"
                    End If
                    vSql = vSql & "   AND bpdDataExclusao IS NULL "

                    RsSet = mvarCn.Execute(vSql, , 0)

                    If RsSet.EOF Then
                        fGeraCodigo = Left(vIdentificacao, 13) & Right("00" & vGrau, 2)
                        vAchou = -1
                        Exit For
                    End If

                Next

                ' vAchou stays 0 only when every grade in the range is held by an active row.
                If vAchou = 0 Then
                    fGeraCodigo = "-6"
                End If
            End If

        End If

FinalizaFuncao:
        If Not RsSet Is Nothing Then RsSet.Close()
        RsSet = Nothing
        Exit Function

TrataErro:
        ' Errors return -1. A counter number already taken by ProxIdentificacao in this call is
        ' not given back.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        fGeraCodigo = "-1"
        Resume FinalizaFuncao

    End Function

    ''' <summary>
    ''' Dependant number; 0 marks the titular, which the generators and checks handle on a separate
    ''' path.
    ''' </summary>
    Dim mbpdNroDependente As Short
    Public Property NroDependente() As Short
        Get
            NroDependente = mbpdNroDependente
        End Get
        Set(ByVal vData As Short)
            mbpdNroDependente = vData
        End Set
    End Property

    ''' <summary>
    ''' Benefit code; it is the third part of the row key and a filter in the titular, grade and
    ''' contract lookups.
    ''' </summary>
    Dim mbpdCodBeneficio As String
    Public Property CodBeneficio() As String
        Get
            CodBeneficio = mbpdCodBeneficio
        End Get
        Set(ByVal vData As String)
            mbpdCodBeneficio = vData
        End Set
    End Property

    Dim mbpdCodPlano As String
    Public Property CodPlano() As String
        Get
            CodPlano = mbpdCodPlano
        End Get
        Set(ByVal vData As String)
            mbpdCodPlano = vData
        End Set
    End Property

    ''' <summary>
    ''' Contract number stored with the row; fCriticaIdentificacao and fCriticaIdentificacaoARA
    ''' overwrite it with the contract they expected when they return -3.
    ''' </summary>
    Dim mbpdNroContrato As String
    Public Property NroContrato() As String
        Get
            NroContrato = mbpdNroContrato
        End Get
        Set(ByVal vData As String)
            mbpdNroContrato = vData
        End Set
    End Property

    Dim mbpdSeqIdentificacao As String
    Public Property SeqIdentificacao() As String
        Get
            SeqIdentificacao = mbpdSeqIdentificacao
        End Get
        Set(ByVal vData As String)
            mbpdSeqIdentificacao = vData
        End Set
    End Property

    ''' <summary>
    ''' The identification is validated by the check routines, searched for by both generators, and
    ''' written by Salva through CR_fCheckTexto rather than fTextoSql; the value GerarNova changes
    ''' how fGeraCodigo behaves.
    ''' </summary>
    Dim mbpdIdentificacao As String
    Public Property Identificacao() As String
        Get
            Identificacao = mbpdIdentificacao
        End Get
        Set(ByVal vData As String)
            mbpdIdentificacao = vData
        End Set
    End Property

    ''' <summary>
    ''' Dates are held as text. Salva writes a blank value as NULL on insert, and sMoveDados reads a
    ''' NULL column back as an empty string.
    ''' </summary>
    Dim mbpdDataInclusao As String
    Public Property DataInclusao() As String
        Get
            DataInclusao = mbpdDataInclusao
        End Get
        Set(ByVal vData As String)
            mbpdDataInclusao = vData
        End Set
    End Property

    ''' <summary>
    ''' An empty exclusion date marks an active row; MontaSet with pExcluido True and the grade
    ''' probe in fGeraCodigo rely on that column being NULL.
    ''' </summary>
    Dim mbpdDataExclusao As String
    Public Property DataExclusao() As String
        Get
            DataExclusao = mbpdDataExclusao
        End Get
        Set(ByVal vData As String)
            mbpdDataExclusao = vData
        End Set
    End Property

    Dim mbpdDataEnvio As String
    Public Property DataEnvio() As String
        Get
            DataEnvio = mbpdDataEnvio
        End Get
        Set(ByVal vData As String)
            mbpdDataEnvio = vData
        End Set
    End Property

    Dim mbpdLocalRepasse As String
    Public Property LocalRepasse() As String
        Get
            LocalRepasse = mbpdLocalRepasse
        End Get
        Set(ByVal vData As String)
            mbpdLocalRepasse = vData
        End Set
    End Property

    Dim mbpdNegociacao As String
    Public Property Negociacao() As String
        Get
            Negociacao = mbpdNegociacao
        End Get
        Set(ByVal vData As String)
            mbpdNegociacao = vData
        End Set
    End Property

    'conexao com o banco de dados
    Public Property BD() As Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vData As Connection)
            ' Assigning a connection also sets mvarTotalSet to True.
            mvarCn = vData
            mvarTotalSet = True
        End Set

    End Property

    ''' <summary>
    ''' Read after MontaSet, LeProximo, Salva or Exclui; the values 15 and 45 come only from Salva.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            '0 - operação efetuada com sucesso
            '1 - fim de arquivo
            '2 - erro
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal vData As Boolean)
            mvarTotalSet = vData
        End Set
    End Property

    ''' <summary>
    ''' Must be set to a value other than -1 before MontaSet, BuscaChave, CalcNroRegs, the
    ''' generators or the checks will run; Salva passes it to the date formatting helpers to choose
    ''' the literal form.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal vData As Short)
            mvarTipoBanco = vData
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal vData As Short)
            mvarOrdemSet = vData
        End Set
    End Property
    'verificar se esquema é valido com ponto
    Public WriteOnly Property BDEsquema() As String
        Set(ByVal vData As String)
            ' A trailing dot is added when missing, so dbo becomes dbo. and table names can be
            ' appended directly; an empty value leaves the tables unqualified.
            Dim Result As String
            mvarBDEsquema = vData
            If mvarBDEsquema <> "" Then
                Result = Right(mvarBDEsquema, 1)
                If Result <> "." Then
                    mvarBDEsquema += "."
                End If
            End If
        End Set
    End Property
    'monta um recordset com os dados a partir do seu codigo
    Public Sub MontaSet(Optional ByRef pExcluido As Boolean = False)
        ' Opens every row that matches the current key into mvarDset and copies the first one into
        ' the properties; Retorno becomes 1 when no row matches. Passing True for pExcluido keeps
        ' only rows without an exclusion date. The recordset stays open so that LeProximo can
        ' continue from it.
        Dim vSql As String = ""
        If mvarCn Is Nothing Then
            MsgBox6("oBenefDoc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            MsgBox6("oBenefDoc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo TrataErro
        ' The previous recordset is closed first, so repeated calls do not leave one open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
        vSql = vSql & " WHERE "
        vSql = vSql & " bpdCodPessoa = " & mbpdCodPessoa
        vSql = vSql & " AND bpdNroDependente = " & mbpdNroDependente
        vSql = vSql & " AND bpdCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"
        If pExcluido = True Then
            vSql = vSql & " AND  bpdDataExclusao is null"
        End If
        mvarDset = mvarCn.Execute(vSql, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            ' sMoveDados also overwrites the key properties with the values from the row, and it
            ' sets Retorno to 0.
            sMoveDados()
        End If
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    'buscar pela chave primaria no banco e retorna TRUE se encontrar.
    Public Function BuscaChave() As Boolean
        ' Runs the key query and records both the answer and the fact that it ran, which Salva
        ' requires. BD is not checked here, so a missing connection goes through the error path,
        ' which returns False and clears mvarBuscaChave.
        Dim vSql As String = ""
        Dim vrsSet As Recordset
        If mvarTipoBanco = -1 Then
            MsgBox6("oBenefDoc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo TrataErro
        vSql = "SELECT * FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
        vSql = vSql & " WHERE "
        vSql = vSql & " bpdCodPessoa = " & mbpdCodPessoa
        vSql = vSql & " AND bpdNroDependente = " & mbpdNroDependente
        vSql = vSql & " AND bpdCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"
        vrsSet = mvarCn.Execute(vSql, , 0)
        If vrsSet.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
FinalizaFuncao:
        If Not vrsSet Is Nothing Then vrsSet.Close()
        vrsSet = Nothing
        Exit Function
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' A failed search clears the flag, so a later Salva is refused until BuscaChave succeeds.
        mvarBuscaChave = False
        BuscaChave = False
        Resume FinalizaFuncao
    End Function

    'rotina que efetua as inclusoes e alteracoes
    'parametro pModo passa a operacao que sera efetuada 1-inclusao, demais valores-alteração
    'retorno mvarRetorno
    '    15-erro de chave duplicada
    '    45-registro não encontrado para alteração
    'retorno diferente de zero significa erro
    Public Sub Salva(ByVal pModo As Short)
        ' The pairing of pModo with the result of the last BuscaChave decides the path: an insert
        ' needs the key to be absent, and an update needs it to be present. The statement is built
        ' from every property, and an update selects its row by the key properties as they are at
        ' the moment of the call.
        Dim vSql As String = ""
        ' Precondition: BuscaChave must have completed successfully, otherwise Retorno is 2 and
        ' nothing is written.
        If Not mvarBuscaChave Then
            MsgBox6("oBenefDoc:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo TrataErro
        Dim vOpcao As Short 'opcao auxiliar
        If (Not mvarChaveExiste) Then
            If pModo = 1 Then
                vOpcao = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                vOpcao = 0
            End If
        End If
' Retry point: when CR_TrataErros returns 4, the handler jumps back here and rebuilds and re-runs
' the same statement.
GravaRegistro:
        If vOpcao = 1 Then
            'inclusao
            vSql = "INSERT INTO " & mvarBDEsquema & "CST_BNF_PESSOA_DOC("
            vSql = vSql & "bpdCodPessoa,"
            vSql = vSql & "bpdNroDependente,"
            vSql = vSql & "bpdCodBeneficio,"
            vSql = vSql & "bpdCodPlano,"
            vSql = vSql & "bpdNroContrato,"
            vSql = vSql & "bpdSeqIdentificacao,"
            vSql = vSql & "bpdIdentificacao,"
            vSql = vSql & "bpdLocalRepasse,"
            vSql = vSql & "bpdDataInclusao,"
            vSql = vSql & "bpdDataExclusao,"
            vSql = vSql & "bpdDataEnvio,"
            vSql = vSql & "bpdNegociacao)"
            vSql = vSql & " VALUES ("
            vSql = vSql & mbpdCodPessoa & ","
            vSql = vSql & mbpdNroDependente & ","
            vSql = vSql & "'" & fTextoSql(mbpdCodBeneficio) & "',"
            vSql = vSql & "'" & fTextoSql(mbpdCodPlano) & "',"
            vSql = vSql & "'" & fTextoSql(mbpdNroContrato) & "',"
            vSql = vSql & "'" & fTextoSql(mbpdSeqIdentificacao) & "',"
            ' The identification goes through CR_fCheckTexto, while the other text columns go
            ' through fTextoSql.
            vSql = vSql & "'" & CR_fCheckTexto(mbpdIdentificacao) & "',"
            vSql = vSql & "'" & fTextoSql(mbpdLocalRepasse) & "',"
            ' A blank date becomes NULL; any other value is formatted by CR_FormatDataEdit for the
            ' database type in mvarTipoBanco.
            If Trim(mbpdDataInclusao) = "" Then
                vSql = vSql & "NULL,"
            Else
                vSql = vSql & CR_FormatDataEdit(mbpdDataInclusao, mvarTipoBanco, "") & ","
            End If
            If Trim(mbpdDataExclusao) = "" Then
                vSql = vSql & "NULL,"
            Else
                vSql = vSql & CR_FormatDataEdit(mbpdDataExclusao, mvarTipoBanco, "") & ","
            End If
            If Trim(mbpdDataEnvio) = "" Then
                vSql = vSql & "NULL,"
            Else
                vSql = vSql & CR_FormatDataEdit(mbpdDataEnvio, mvarTipoBanco, "") & ","
            End If
            vSql = vSql & "'" & fTextoSql(mbpdNegociacao) & "')"
        Else
            'alteracao
            vSql = "UPDATE " & mvarBDEsquema & "CST_BNF_PESSOA_DOC" & " SET "
            vSql = vSql & "bpdCodPlano ='" & fTextoSql(mbpdCodPlano) & "',"
            vSql = vSql & "bpdNroContrato ='" & fTextoSql(mbpdNroContrato) & "',"
            vSql = vSql & "bpdSeqIdentificacao ='" & fTextoSql(mbpdSeqIdentificacao) & "',"
            vSql = vSql & "bpdIdentificacao ='" & CR_fCheckTexto(mbpdIdentificacao) & "',"
            vSql = vSql & "bpdLocalRepasse ='" & fTextoSql(mbpdLocalRepasse) & "',"
            ' In the update the inclusion date always goes through CR_FormatData, with no branch
            ' that turns a blank value into NULL.
            vSql = vSql & "bpdDataInclusao =" & CR_FormatData(mbpdDataInclusao, mvarTipoBanco) & ","
            If Trim(mbpdDataExclusao) = "" Or IsDBNull(mbpdDataExclusao) Then
                vSql = vSql & "bpdDataExclusao = NULL,"
            Else
                vSql = vSql & "bpdDataExclusao =" & CR_FormatData(mbpdDataExclusao, mvarTipoBanco) & ","
            End If
            If Trim(mbpdDataEnvio) = "" Or IsDBNull(mbpdDataEnvio) Then
                vSql = vSql & "bpdDataEnvio = NULL,"
            Else
                vSql = vSql & "bpdDataEnvio =" & CR_FormatData(mbpdDataEnvio, mvarTipoBanco) & ","
            End If

            ' The key columns are left out of the SET list and serve only to select the row.
            vSql = vSql & "bpdNegociacao ='" & fTextoSql(mbpdNegociacao) & "'"
            vSql = vSql & " WHERE "
            vSql = vSql & " bpdCodPessoa = " & mbpdCodPessoa
            vSql = vSql & " AND bpdNroDependente = " & mbpdNroDependente
            vSql = vSql & " AND bpdCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"
        End If
        mvarCn.Execute(vSql)
        ' Retorno becomes 0 only after Execute returns without raising an error.
        mvarRetorno = 0
FinalizaFuncao:
        Exit Sub
TrataErro:
        If CR_TrataErros(Err.Number, Err.Description, 0, "Método: oCstBnfDoc.Salva") = 4 Then
            Resume GravaRegistro
        End If
        mvarRetorno = 2
        Resume FinalizaFuncao
    End Sub
    'retorna a quantidade de reg que o recordset setado mantém
    Public Function CalcNroRegs() As Integer
        ' Counts the rows for the current key with a parameterised command. The ? placeholders are
        ' filled in the order the parameters are appended, so the three Append calls must stay in
        ' the order person, dependant, benefit. The result stays 0 when no row comes back or an
        ' error occurs.
        Dim rsTempSet As Recordset
        Dim vSql As String = ""
        If mvarTipoBanco = -1 Then
            MsgBox6("oBenefDoc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: CalcNroRegs")
            Exit Function
        End If
        On Error GoTo TrataErro
        ' Counts the rows MontaSet loads for this person, dependant and benefit.
        vSql = "SELECT COUNT(*) AS c FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC WHERE bpdCodPessoa = ? AND bpdNroDependente = ? AND bpdCodBeneficio = ?"
        Dim cmd As New Command
        cmd.ActiveConnection = mvarCn
        cmd.CommandText = vSql
        cmd.Parameters.Append(cmd.CreateParameter("p0", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 12, mbpdCodPessoa))
        cmd.Parameters.Append(cmd.CreateParameter("p1", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 6, mbpdNroDependente))
        ' The size is the benefit code's length plus one; for example, 001 gives 4.
        cmd.Parameters.Append(cmd.CreateParameter("p2", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Len(mbpdCodBeneficio) + 1, mbpdCodBeneficio))
        rsTempSet = cmd.Execute()
        If Not rsTempSet.EOF Then
            CalcNroRegs = rsTempSet.Fields("c").Value
        End If
FinalizaFuncao:
        If Not rsTempSet Is Nothing Then rsTempSet.Close()
        rsTempSet = Nothing
        Exit Function
TrataErro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroRegs")
        Resume FinalizaFuncao
    End Function
    'move os campos do set para as propriedades
    Private Sub sMoveDados()
        'Trata as propriedades quando não houver dados.
        On Error GoTo TrataErro
        ' Copies the current row of mvarDset into the fields. Each NULL becomes 0 for the numeric
        ' key parts or an empty string for text, so the properties never hold DBNull; with no
        ' recordset or at EOF, Retorno is set to 1 instead.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("bpdCodPessoa").Value) Then
            mbpdCodPessoa = 0
        Else
            mbpdCodPessoa = mvarDset.Fields("bpdCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("BPDNRODEPENDENTE").Value) Then
            mbpdNroDependente = 0
        Else
            mbpdNroDependente = mvarDset.Fields("BPDNRODEPENDENTE").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdCodBeneficio").Value) Then
            mbpdCodBeneficio = ""
        Else
            mbpdCodBeneficio = mvarDset.Fields("bpdCodBeneficio").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdCodPlano").Value) Then
            mbpdCodPlano = ""
        Else
            mbpdCodPlano = mvarDset.Fields("bpdCodPlano").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdnrocontrato").Value) Then
            mbpdNroContrato = ""
        Else
            mbpdNroContrato = mvarDset.Fields("bpdnrocontrato").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdSeqIdentificacao").Value) Then
            mbpdSeqIdentificacao = ""
        Else
            mbpdSeqIdentificacao = mvarDset.Fields("bpdSeqIdentificacao").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdidentificacao").Value) Then
            mbpdIdentificacao = ""
        Else
            mbpdIdentificacao = mvarDset.Fields("bpdidentificacao").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdLocalRepasse").Value) Then
            mbpdLocalRepasse = ""
        Else
            mbpdLocalRepasse = mvarDset.Fields("bpdLocalRepasse").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdDataInclusao").Value) Then
            mbpdDataInclusao = ""
        Else
            mbpdDataInclusao = mvarDset.Fields("bpdDataInclusao").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdDataExclusao").Value) Then
            mbpdDataExclusao = ""
        Else
            mbpdDataExclusao = mvarDset.Fields("bpdDataExclusao").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdDataEnvio").Value) Then
            mbpdDataEnvio = ""
        Else
            mbpdDataEnvio = mvarDset.Fields("bpdDataEnvio").Value
        End If
        If IsDBNull(mvarDset.Fields("bpdNegociacao").Value) Then
            mbpdNegociacao = ""
        Else
            mbpdNegociacao = mvarDset.Fields("bpdNegociacao").Value
        End If
        mvarRetorno = 0
        Exit Sub
TrataErro:

        ' When CR_TrataErros returns 5, Resume Next skips the failed assignment and copying
        ' continues with the next column; any other answer ends with Retorno 2.
        Dim vRetorno As Short = CR_TrataErros(Err.Number, Err.Description, 0, "Método: oCstBnfDoc.MoveDados")

        If vRetorno = 5 Then
            Resume Next
        End If

        mvarRetorno = 2

    End Sub
    'rotina que efetua a exclusão do registro na tabela
    'apos a execução do metodo use o metodo Retorno para saber se o método foi bem sucedido
    '0 - operação efetuada com sucesso
    '1 - fim de arquivo
    '2 - erro
    Public Sub Exclui()
        ' Deletes by the full key without checking BD, TipoBanco or BuscaChave. Retorno is 0
        ' whenever Execute does not raise an error, even if no row matched, because the affected
        ' row count is not read.
        On Error GoTo TrataErro
        Dim vSql As String = ""
        vSql = "DELETE FROM " & mvarBDEsquema & "CST_BNF_PESSOA_DOC"
        vSql = vSql & " WHERE "
        vSql = vSql & " bpdCodPessoa = " & mbpdCodPessoa
        vSql = vSql & " AND bpdCodBeneficio ='" & fTextoSql(mbpdCodBeneficio) & "'"
        vSql = vSql & " AND bpdNroDependente = " & mbpdNroDependente
        mvarCn.Execute(vSql)
        mvarRetorno = 0
        Exit Sub
TrataErro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    'mover o cursor do registro para seu proximo registro
    'apos a execução use o metodo retorno para saber si o metodo foi bem sucedido
    Public Sub LeProximo()
        ' With On Error Resume Next, any error is skipped and the next statement runs. Reaching
        ' EOF sets Retorno to 1, and a successful copy through sMoveDados sets it to 0.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the object in its unconfigured state: TipoBanco -1 triggers the not-set messages, no
    ''' connection or recordset is held, and the text fields start empty; the three date fields are
    ''' not set here.
    ''' </summary>
    Private Sub Class_Initialize_VB6()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarBDEsquema = ""
        mbpdCodBeneficio = ""
        mbpdCodPlano = ""
        mbpdNroContrato = ""
        mbpdSeqIdentificacao = ""
        mbpdIdentificacao = ""
        mbpdLocalRepasse = ""
        mbpdNegociacao = ""
    End Sub
    ''' <summary>
    ''' Closes the held recordset and ignores any error from doing so; the connection is left to
    ''' whoever supplied it.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Runs the initialise routine, so every instance starts with TipoBanco at -1 and with empty
    ''' text fields.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Both Dispose overloads end up here and close the recordset, whatever the value of disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Callers that use MontaSet should call Dispose when done, so the recordset held in
        ' mvarDset is closed.
        GC.SuppressFinalize(Me)
    End Sub

End Class
