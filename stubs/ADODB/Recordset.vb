' Stand-in for ADODB (COM): Recordset, Fields and Field, holding the rows read at Execute.

Namespace ADODB

    Public Class Recordset
        Friend mColunas As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Friend mLinhas As New List(Of Object())
        Friend mPos As Integer
        Private mAberto As Boolean
        Private mFields As Fields

        Public Sub New()
        End Sub

        Friend Sub New(ByVal rd As MySqlDataReader)
            If rd.FieldCount = 0 Then Exit Sub
            For i As Integer = 0 To rd.FieldCount - 1
                If Not mColunas.ContainsKey(rd.GetName(i)) Then mColunas.Add(rd.GetName(i), i)
            Next
            Do While rd.Read()
                Dim v(rd.FieldCount - 1) As Object
                rd.GetValues(v)
                mLinhas.Add(v)
            Loop
            mAberto = True
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(mAberto, 1, 0)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Aberto()
                Return mPos >= mLinhas.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Connection.Erro(3021, "Either BOF or EOF is True, or the current record has been deleted.")
            mPos += 1
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Aberto()
                If mFields Is Nothing Then mFields = New Fields(Me)
                Return mFields
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        ''' <summary>
        ''' A second Close, or a Close on a Recordset that was never opened, raises no error in this
        ''' stub, unlike ADO, which raises 3704 for Close on a closed Recordset.
        ''' </summary>
        Public Sub Close()
            mAberto = False
            mLinhas.Clear()
            mPos = 0
        End Sub

        Friend Sub Aberto()
            If Not mAberto Then Connection.Erro(3704, "Operation is not allowed when the object is closed.")
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly mRs As Recordset

        Friend Sub New(ByVal rs As Recordset)
            mRs = rs
        End Sub

        ' By name (any case) or by position.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim i As Integer
                If TypeOf Index Is String Then
                    If Not mRs.mColunas.TryGetValue(CStr(Index), i) Then i = -1
                Else
                    i = CInt(Index)
                    If Not mRs.mColunas.ContainsValue(i) Then i = -1
                End If
                If i < 0 Then Connection.Erro(3265, "Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(Index))
                Return New Field(mRs, i)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly mRs As Recordset
        Private ReadOnly mCol As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal col As Integer)
            mRs = rs
            mCol = col
        End Sub

        ' Value of the current row; NULL comes back as DBNull.Value.
        Public ReadOnly Property Value As Object
            Get
                ' The property has only this getter in this stub, while ADO's Field.Value can also
                ' be assigned on an updatable Recordset.
                If mRs.EOF Then Connection.Erro(3021, "Either BOF or EOF is True, or the current record has been deleted.")
                Return mRs.mLinhas(mRs.mPos)(mCol)
            End Get
        End Property
    End Class

End Namespace
