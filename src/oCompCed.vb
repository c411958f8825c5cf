' Reads and writes rows of the COMPOSICAO_CEDULAR table over an ADODB connection supplied through
' BD, holding one row at a time in CodIndicEconomico, ValorFacial and Reserva. MontaSetTot or
' MontaSet opens a recordset and loads its first row through sMoveDados. LeProximo then advances
' and reloads, so a caller keeps reading while Retorno is 0. Salva and Exclui act on the row
' identified by the current code and face value. Results come back through Retorno: 0 success, 1
' no row, 2 error, and 15 or 45 from Salva.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Friend Class oCompCed
	Implements System.IDisposable
	
	'---------------------------------------------------------------------------------------
	' Procedure : MontaSetTot
	' DateTime  : 16/10/2002 08:34
	' Purpose   : Define um Set para leitura de todos os registros
	'---------------------------------------------------------------------------------------
    Public Sub MontaSetTot()
        ' Opens a set over the whole table, grouped by code, and loads its first row. TpClassif 1
        ' sorts face values ascending within each code; any other value, including the default 0,
        ' sorts them descending.
        Dim sSQL As String = ""
        ' Without a connection the method stops with Retorno 2 before any query is built.
        If mvarCn Is Nothing Then
            MsgBox6("oCompCed:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSetTot")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo L0
        'Fechar o dataset se ele estiver aberto
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        'Montar o select
        sSQL = "SELECT * FROM COMPOSICAO_CEDULAR"
        'Ordenar conforme a classificação
        If mvarTpClassif = 1 Then
            sSQL = sSQL & "  ORDER BY cceCodIndicEconomico ASC, cceValorFacial ASC"
        Else
            sSQL = sSQL & "  ORDER BY cceCodIndicEconomico ASC, cceValorFacial DESC"
        End If
        mvarDset = mvarCn.Execute(sSQL, , 0)

        ' An empty result sets Retorno 1 and leaves the property fields with their earlier values.
        ' Otherwise sMoveDados fills them from the first row and sets Retorno itself.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub

' Errors from closing, executing or reading all land here. They are passed to CR_TrataErros, and
' Retorno becomes 2.
L0:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetTot")
        mvarRetorno = 2
    End Sub


    Public Property CodIndicEconomico() As String
        Get
            ' First part of the key used by MontaSet, Salva and Exclui.
            CodIndicEconomico = mcceCodIndicEconomico
        End Get
        Set(ByVal Value As String)
            mcceCodIndicEconomico = Value
        End Set
    End Property
    '---------------------------------------------------------------------------------------
    ' Procedure : ValorFacial
    ' Purpose   : Valor facial
    '---------------------------------------------------------------------------------------
    Public Property ValorFacial() As Double
        Get
            ' Second key part. Salva and Exclui embed its string form in SQL after passing it
            ' through CR_DesformatVlr.
            ValorFacial = mcceValorFacial
        End Get
        Set(ByVal Value As Double)
            mcceValorFacial = Value
        End Set
    End Property
    '---------------------------------------------------------------------------------------
    ' Procedure : Reserva
    ' Purpose   : Campo de reserva
    '---------------------------------------------------------------------------------------
    Public Property Reserva() As String
        Get
            Reserva = mcceReserva
        End Get
        Set(ByVal Value As String)
            mcceReserva = Value
        End Set
    End Property
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Must be set before MontaSetTot, MontaSet, Salva or Exclui. The two set-building methods
    ''' report its absence with Retorno 2.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Private mvarDset As ADODB.Recordset

    Private mvarRetorno As Short
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Private mvarTipoBanco As Short
    '---------------------------------------------------------------------------------------
    ' Procedure : Tipobanco
    ' Purpose   : Tipo de banco em uso
    '---------------------------------------------------------------------------------------
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    Private mvarTpClassif As Short
    '---------------------------------------------------------------------------------------
    ' Procedure : TpClassif
    ' Purpose   : Tipo de classificação
    '---------------------------------------------------------------------------------------
    Public WriteOnly Property TpClassif() As Short
        Set(ByVal Value As Short)
            ' Read only when a set is built, so it has to be assigned before MontaSetTot or
            ' MontaSet to affect the order.
            mvarTpClassif = Value
        End Set
    End Property
    '---------------------------------------------------------------------------------------
    ' Procedure : MontaSet
    ' DateTime  : 16/10/2002 08:34
    ' Purpose   : Define um Set para leitura
    '---------------------------------------------------------------------------------------

    Public Sub MontaSet()
        ' Works like MontaSetTot but keeps only rows whose code equals CodIndicEconomico, so the
        ' order is by face value alone.
        Dim sSQL As String = ""
        If mvarCn Is Nothing Then
            MsgBox6("oCompCed:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo L0
        'Fechar o dataset se ele estiver aberto
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        'Montar o select
        sSQL = "SELECT * FROM COMPOSICAO_CEDULAR "
        ' Single quotes are doubled, so a code such as O'X becomes 'O''X' inside the literal.
        sSQL = sSQL & " WHERE cceCodIndicEconomico = '" & Replace(mcceCodIndicEconomico, "'", "''") & "'"
        If mvarTpClassif = 1 Then
            sSQL = sSQL & "  ORDER BY cceValorFacial ASC"
        Else
            sSQL = sSQL & "  ORDER BY cceValorFacial DESC"
        End If
        mvarDset = mvarCn.Execute(sSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub

L0:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub
    Public Sub Salva(ByVal pModo As Short)
        ' pModo 1 requests an insert and any other value an update. The current code and face
        ' value are looked up first to decide what to do.
        Dim sSQL As String = ""
        Dim Insert As Short
        Dim dset As ADODB.Recordset
        On Error GoTo L2
        sSQL = "SELECT * FROM COMPOSICAO_CEDULAR"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " cceCodIndicEconomico ='" & Replace(mcceCodIndicEconomico, "'", "''") & "'"
        sSQL = sSQL & " AND cceValorFacial = " & CR_DesformatVlr(CStr(mcceValorFacial))
        dset = mvarCn.Execute(sSQL, , 0)
        ' Outcomes: with no row and pModo 1, it inserts. With no row and another pModo, it returns
        ' 45 without writing. With an existing row and pModo 1, it returns 15 without writing.
        ' With an existing row and another pModo, it updates.
        If dset.EOF Then
            If pModo = 1 Then
                Insert = 1
            Else
                mvarRetorno = 45
                GoTo L1
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo L1
            Else
                Insert = 0
            End If
        End If

        If Insert = 1 Then
            'Inserir
            sSQL = "INSERT INTO COMPOSICAO_CEDULAR("
            sSQL = sSQL & " cceCodIndicEconomico,"
            sSQL = sSQL & " cceValorFacial,"
            sSQL = sSQL & "cceReserva)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & Replace(mcceCodIndicEconomico, "'", "''") & "',"
            sSQL = sSQL & CR_DesformatVlr(CStr(mcceValorFacial)) & ","
            sSQL = sSQL & "'" & CR_fCheckTexto(mcceReserva) & "')"
        Else
            ' The key columns appear only in the WHERE clause, so an update changes Reserva but
            ' never the code or face value.
            sSQL = "UPDATE COMPOSICAO_CEDULAR SET "
            sSQL = sSQL & "cceReserva ='" & CR_fCheckTexto(mcceReserva) & "'"
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " cceCodIndicEconomico ='" & Replace(mcceCodIndicEconomico, "'", "''") & "'"
            sSQL = sSQL & " AND cceValorFacial = " & CR_DesformatVlr(CStr(mcceValorFacial))
        End If

        mvarCn.Execute(sSQL)
        mvarRetorno = 0
' Shared exit for success, the 15 and 45 cases, and errors. The lookup recordset is closed here
' whenever it was opened.
L1:
        If Not (dset Is Nothing) Then
            dset.Close()
        End If
        dset = Nothing
        Exit Sub
L2:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        ' Resume L1 clears the error state and sends the error path through the same cleanup as
        ' the other outcomes.
        Resume L1
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : sMoveDados
    '---------------------------------------------------------------------------------------
    Private Sub sMoveDados()

        ' Copies the current row into the three fields. NULL text becomes an empty string and a
        ' NULL face value becomes 0. Retorno 1 means there was no row to copy.
        On Error GoTo L0
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("cceCodIndicEconomico").Value) Then
            mcceCodIndicEconomico = ""
        Else
            mcceCodIndicEconomico = mvarDset.Fields("cceCodIndicEconomico").Value
        End If

        If IsDBNull(mvarDset.Fields("cceValorFacial").Value) Then
            mcceValorFacial = 0
        Else
            ' The stored face value is whatever CR_fFormataValor returns for the column value,
            ' held as a Double.
            mcceValorFacial = CR_fFormataValor(mvarDset.Fields("cceValorFacial").Value)
        End If

        If IsDBNull(mvarDset.Fields("cceReserva").Value) Then
            mcceReserva = ""
        Else
            mcceReserva = mvarDset.Fields("cceReserva").Value
        End If

        mvarRetorno = 0
        Exit Sub
L0:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Deletes the row matching the current code and face value. The affected row count is not
    ''' checked, so Retorno 0 only means the statement ran.
    ''' </summary>
    Public Sub Exclui()
        Dim sSQL As String = ""
        On Error GoTo L0
        sSQL = "DELETE FROM COMPOSICAO_CEDULAR "
        sSQL = sSQL & " WHERE cceCodIndicEconomico = '" & Replace(mcceCodIndicEconomico, "'", "''") & "'"
        sSQL = sSQL & " AND cceValorFacial = " & CR_DesformatVlr(CStr(mcceValorFacial))
        mvarCn.Execute(sSQL)
        mvarRetorno = 0
        Exit Sub
L0:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : LeProximo
    ' Purpose   : Ler o proximo
    '---------------------------------------------------------------------------------------
    Public Sub LeProximo()
        ' Errors are skipped rather than reported. Retorno changes only through the branches below
        ' or through sMoveDados.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            ' Called before any set is built, this returns 1. Past the last row it also returns 1,
            ' which ends a caller's loop.
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Current row values, shared by the property accessors, the SQL builders and sMoveDados.
    ''' </summary>
    Private mcceCodIndicEconomico As String
    Private mcceValorFacial As Double
    Private mcceReserva As String
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing

        ' The text fields start empty, while the face value starts at 0 as the Double default.
        mcceCodIndicEconomico = ""
        mcceReserva = ""

        Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' Errors are ignored so disposal completes even if the recordset is already closed.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub
#Region "IDisposable Support"
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not examined; both paths only close the recordset.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
