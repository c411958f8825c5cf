' Stand-in for the maker's pick-list control CRPLst80 (PL and crEnumTipoPickList), written from the callers.
Namespace CRPLst80

    ''' <summary>What the list shows: rows of a table (0), a characteristic's codes (1, Sql = its name), the company's lotações (3).</summary>
    Public Enum crEnumTipoPickList As Short
        CR_LISTDB = 0
        LISTPICK_NORMAL = 0
        TABELA = 0
        crPLSimples = 0
        crPLTabela = 0
        crPickListPadrao = 0
        crPickListTable = 0
        crPickTable = 0
        crPkLst_LST = 0
        crSql = 0
        crTabela = 0
        crTipoPLCodigoAlfa = 0
        pkFpweb = 0
        crPickListCaracteristica = 1
        crPLTipoCarac = 1
        eTpPL_PickList = 1
        pl7Especial = 1
        cr77TipoPickList = 1
        crLotac = 3
    End Enum

    ''' <summary>
    ''' A button that lists rows in a small modal dialog: SELECT Campo1[,Campo2..4] FROM Sql [ORDER BY SqlOrdCod]
    ''' on DBConexao (Sql holds the FROM and WHERE parts, maybe its own ORDER BY). A choice fills Retorno1..4 and
    ''' raises Change(Indice, True); cancelling raises Change(Indice, False); a failure raises TrapError.
    ''' </summary>
    Public Class PL
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>Tests: when set, picks the row instead of the dialog (gets the control and the rows' texts, returns the row index or -1 to cancel).</summary>
        Public Shared EscolhaAutomatica As Func(Of PL, List(Of String()), Integer)

        Public Event Change(ByVal Indice As Short, ByVal Status As Boolean)
        Public Event TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String)

        Public Sql As String = "", SqlOrdCod As String = "", SqlOrdAlfa As String = "", Titulo As String = ""
        Public TituloCol1 As String = "", TituloCol2 As String = "", TituloCol3 As String = "", TituloCol4 As String = ""
        Public Campo1 As String = "", Campo2 As String = "", Campo3 As String = "", Campo4 As String = ""
        Public Tipo As crEnumTipoPickList
        Public Indice As Short
        Public DBConexao As ADODB.Connection
        Public DBClasse As Short
        Public CodEmpresa As String = ""
        Public NroFilial As Short
        Public Restricao As Short
        Public UserGrupo As Short
        Public UserID As String = ""
        Public Retorno1 As String = "", Retorno2 As String = "", Retorno3 As String = "", Retorno4 As String = ""
        Public KeyPreview As Boolean
        Public AutoRedraw As Boolean
        Private mInvisivel As Boolean
        Friend ValoresSql As Object() = {}     ' values of "?" in Sql (the person selector's list)

        Public Sub New()
            Dim b As New Button With {.Text = "...", .Dock = DockStyle.Fill}
            AddHandler b.Click, Sub() Ativa()
            Controls.Add(b)
            Size = New Size(24, 22)
        End Sub

        Public Property InvisibleAtRuntime As Boolean
            Get
                Return mInvisivel
            End Get
            Set(ByVal value As Boolean)
                mInvisivel = value
                If value AndAlso Not DesignMode Then Visible = False
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Shared Function SemOrderBy(ByVal s As String) As String
            s = Trim(s & "")
            If s.StartsWith("ORDER BY", StringComparison.OrdinalIgnoreCase) Then s = Trim(s.Substring(8))
            Return s
        End Function

        ' The SELECT for the current settings, ordered by pOrdem (SqlOrdCod or SqlOrdAlfa) unless Sql has its own.
        Private Function Consulta(ByVal pOrdem As String, ByRef pValores() As Object) As String
            Dim s As String
            pValores = New Object() {}
            Select Case Tipo
                Case crEnumTipoPickList.crPickListCaracteristica
                    pValores = New Object() {Sql}
                    Return "SELECT carCodigo, carDescricao FROM CARACTERISTICA WHERE carNome = ? ORDER BY " & If(pOrdem = SqlOrdAlfa AndAlso pOrdem <> "", "carDescricao", "carCodigo")
                Case crEnumTipoPickList.crLotac
                    s = "SELECT lotCodLotacao, lotDenominacao FROM LOTACAO WHERE lotCodEmpresa = ? AND (lotHabilitado = 0 OR lotHabilitado IS NULL)"
                    pValores = New Object() {CodEmpresa}
                    If UserGrupo <> 0 AndAlso (Restricao = 2 OrElse Restricao = 3) Then
                        s &= " AND lotCodLotacao IN (SELECT ulcCodLotacao FROM SIS_USUARIO_LOTACAO WHERE ulcCodUsuario = ? AND ulcCodEmpresa = ?)"
                        pValores = New Object() {CodEmpresa, UserID, CodEmpresa}
                    End If
                    Return s & " ORDER BY " & If(SemOrderBy(pOrdem) <> "", SemOrderBy(pOrdem), "lotCodLotacao")
            End Select
            pValores = ValoresSql
            s = "SELECT " & Campo1
            For Each c As String In {Campo2, Campo3, Campo4}
                If Trim(c) <> "" Then s &= ", " & c
            Next
            s &= " FROM " & Sql
            If SemOrderBy(pOrdem) <> "" AndAlso InStr(1, Sql, "ORDER BY", CompareMethod.Text) = 0 Then s &= " ORDER BY " & SemOrderBy(pOrdem)
            Return s
        End Function

        Private Function Linhas(ByVal pOrdem As String) As List(Of String())
            Dim valores() As Object = Nothing
            Dim sqlPL As String = Consulta(pOrdem, valores)
            Dim rs As ADODB.Recordset = CRLib80.CRBD.Executa(DBConexao, sqlPL, valores)
            Dim n As Integer = If(Tipo = crEnumTipoPickList.crPickListCaracteristica OrElse Tipo = crEnumTipoPickList.crLotac, 2,
                1 + If(Trim(Campo2) <> "", 1, 0) + If(Trim(Campo3) <> "", 1, 0) + If(Trim(Campo4) <> "", 1, 0))
            Dim r As New List(Of String())
            Do Until rs.EOF
                Dim l(n - 1) As String
                For i As Integer = 0 To n - 1
                    l(i) = Trim(CRLib80.CRBD.Texto(rs.Fields(i).Value))
                Next
                r.Add(l)
                rs.MoveNext()
            Loop
            rs.Close()
            Return r
        End Function

        ''' <summary>Runs the list: the dialog (or EscolhaAutomatica), then Change or TrapError.</summary>
        Public Sub Ativa()
            Dim r As List(Of String()), escolha As Integer = -1
            Try
                Retorno1 = "" : Retorno2 = "" : Retorno3 = "" : Retorno4 = ""
                r = Linhas(SqlOrdCod)
                If EscolhaAutomatica IsNot Nothing Then
                    escolha = EscolhaAutomatica(Me, r)
                Else
                    escolha = Dialogo(r)
                End If
            Catch ex As Exception
                Campo3 = "" : Campo4 = ""
                RaiseEvent TrapError(0, If(Err.Number <> 0, Err.Number, 5), ex.Message, "PL.Ativa")
                Exit Sub
            End Try
            ' The extra columns serve one list: callers set Campo3/Campo4 only for the lists that have them.
            Campo3 = "" : Campo4 = ""
            If escolha >= 0 AndAlso escolha < r.Count Then
                Dim l() As String = r(escolha)
                Retorno1 = l(0)
                If l.Length > 1 Then Retorno2 = l(1)
                If l.Length > 2 Then Retorno3 = l(2)
                If l.Length > 3 Then Retorno4 = l(3)
                RaiseEvent Change(Indice, True)
            Else
                RaiseEvent Change(Indice, False)
            End If
        End Sub

        ' The modal list; the order buttons re-read the rows in SqlOrdCod / SqlOrdAlfa order.
        Private Function Dialogo(ByRef r As List(Of String())) As Integer
            Using f As New Form With {.Text = If(Titulo <> "", Titulo, "Seleção"), .FormBorderStyle = FormBorderStyle.SizableToolWindow,
                                      .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(520, 340), .MinimizeBox = False, .MaximizeBox = False}
                Dim lv As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False,
                                             .Location = New Point(6, 6), .Size = New Size(508, 292), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
                Dim titulos() As String = {If(TituloCol1 <> "", TituloCol1, "Código"), If(TituloCol2 <> "", TituloCol2, "Descrição"), TituloCol3, TituloCol4}
                Dim nCol As Integer = If(r.Count > 0, r(0).Length, 2)
                For i As Integer = 0 To nCol - 1
                    lv.Columns.Add(titulos(i), If(i = 1, 300, 100))
                Next
                Dim lista As List(Of String()) = r
                Dim enche As Action = Sub()
                                          lv.Items.Clear()
                                          For Each l As String() In lista
                                              lv.Items.Add(New ListViewItem(l))
                                          Next
                                          If lv.Items.Count > 0 Then lv.Items(0).Selected = True
                                      End Sub
                enche()
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(352, 306), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
                Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Point(436, 306), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
                f.Controls.AddRange(New Control() {lv, ok, cancela})
                If Trim(SqlOrdAlfa) <> "" Then
                    Dim porCod As New RadioButton With {.Text = "Código", .Checked = True, .Location = New Point(8, 308), .AutoSize = True, .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left}
                    Dim porNome As New RadioButton With {.Text = "Descrição", .Location = New Point(120, 308), .AutoSize = True, .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left}
                    AddHandler porNome.CheckedChanged, Sub()
                                                           lista = Linhas(If(porNome.Checked, SqlOrdAlfa, SqlOrdCod))
                                                           enche()
                                                       End Sub
                    f.Controls.AddRange(New Control() {porCod, porNome})
                End If
                AddHandler lv.DoubleClick, Sub() f.DialogResult = DialogResult.OK
                f.AcceptButton = ok : f.CancelButton = cancela
                Dim res As DialogResult = f.ShowDialog()
                r = lista
                If res = DialogResult.OK AndAlso lv.SelectedIndices.Count > 0 Then Return lv.SelectedIndices(0)
            End Using
            Return -1
        End Function
    End Class
End Namespace
