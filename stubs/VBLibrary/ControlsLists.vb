' Stand-in for the migration runtime's VB6 ComboBox, ListBox and checkbox-style ListBox (AddItem, List, ItemData, ListIndex, Selected) over WinForms.
Namespace VBLibrary

    ''' <summary>An item of a VB6 list: its text and its ItemData, so both stay together when the list sorts.</summary>
    Public Class VB6ListItem
        Public Property Texto As String
        Public Property Dado As Integer

        Public Sub New(ByVal Texto As String)
            Me.Texto = Texto
        End Sub

        Public Overrides Function ToString() As String
            Return Texto
        End Function
    End Class

    ''' <summary>The VB6 list members shared by the three list controls, over their Items.</summary>
    Friend Module VB6Listas
        ''' <summary>AddItem: at Index, or at the end (sorted place when Sorted); returns the new index.</summary>
        Function Adiciona(ByVal Itens As IList, ByVal Item As Object, ByVal Index As Integer) As Integer
            Dim novo As New VB6ListItem(CStr(If(Item, "")))
            If Index < 0 OrElse Index >= Itens.Count Then Return Itens.Add(novo)
            Itens.Insert(Index, novo)
            Return Index
        End Function

        Function ItemDe(ByVal Itens As IList, ByVal Index As Integer) As VB6ListItem
            Dim o As Object = Itens(Index)
            Dim it As VB6ListItem = TryCast(o, VB6ListItem)
            If it Is Nothing Then
                it = New VB6ListItem(CStr(o))
                Itens(Index) = it
            End If
            Return it
        End Function
    End Module

    ''' <summary>A VB6 ComboBox. Click is raised whenever ListIndex changes, by the user or by code.</summary>
    Public Class VB6ComboBox
        Inherits ComboBox

        Public Shadows Event Click()
        Private mNewIndex As Integer = -1

        Public Property Style As VBRUN.ComboBoxConstants
            Get
                Select Case DropDownStyle
                    Case ComboBoxStyle.DropDownList : Return VBRUN.ComboBoxConstants.vbComboDropdownList
                    Case ComboBoxStyle.Simple : Return VBRUN.ComboBoxConstants.vbComboSimple
                    Case Else : Return VBRUN.ComboBoxConstants.vbComboDropdown
                End Select
            End Get
            Set(ByVal value As VBRUN.ComboBoxConstants)
                Select Case value
                    Case VBRUN.ComboBoxConstants.vbComboDropdownList : DropDownStyle = ComboBoxStyle.DropDownList
                    Case VBRUN.ComboBoxConstants.vbComboSimple : DropDownStyle = ComboBoxStyle.Simple
                    Case Else : DropDownStyle = ComboBoxStyle.DropDown
                End Select
            End Set
        End Property

        Public Sub AddItem(ByVal Item As Object, Optional ByVal Index As Integer = -1)
            mNewIndex = Adiciona(Items, Item, Index)
        End Sub

        Public Sub Clear()
            Items.Clear()
            mNewIndex = -1
        End Sub

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                If Index < 0 OrElse Index >= Items.Count Then Return ""
                Return Items(Index).ToString()
            End Get
        End Property

        Public Property ItemData(ByVal Index As Integer) As Integer
            Get
                Return ItemDe(Items, Index).Dado
            End Get
            Set(ByVal value As Integer)
                ItemDe(Items, Index).Dado = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not EmInicializacao(Me) Then RaiseEvent Click()
        End Sub
    End Class

    ''' <summary>A VB6 ListBox. Click is raised whenever the selection changes.</summary>
    Public Class VB6ListBox
        Inherits ListBox

        Public Shadows Event Click()
        Private mNewIndex As Integer = -1

        ''' <summary>The designer's record of the item data; the list starts empty at run time, as in VB6.</summary>
        Public Property ItemDataValues As String

        Public Sub AddItem(ByVal Item As Object, Optional ByVal Index As Integer = -1)
            mNewIndex = Adiciona(Items, Item, Index)
        End Sub

        Public Sub Clear()
            Items.Clear()
            mNewIndex = -1
        End Sub

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                ' A multi-select list keeps its selection: there ListIndex only moves the current item (VB6).
                If SelectionMode = SelectionMode.MultiSimple OrElse SelectionMode = SelectionMode.MultiExtended Then Exit Property
                ' Only single-select lists reach this line. On a multi-select list the line above
                ' drops the value, so in this stub the current item does not move and ListIndex
                ' keeps reading the lowest selected index.
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                If Index < 0 OrElse Index >= Items.Count Then Return ""
                Return Items(Index).ToString()
            End Get
        End Property

        Public Property ItemData(ByVal Index As Integer) As Integer
            Get
                Return ItemDe(Items, Index).Dado
            End Get
            Set(ByVal value As Integer)
                ItemDe(Items, Index).Dado = value
            End Set
        End Property

        Public Property Selected(ByVal Index As Integer) As Boolean
            Get
                Return GetSelected(Index)
            End Get
            Set(ByVal value As Boolean)
                SetSelected(Index, value)
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return SelectedIndices.Count
            End Get
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not EmInicializacao(Me) Then RaiseEvent Click()
        End Sub
    End Class

    ''' <summary>A VB6 ListBox of Style checkbox: Selected(i) is the check of item i and SelCount the number
    ''' checked; Click is raised after a check changes, by the user or by code.</summary>
    Public Class VB6CheckedListBox
        Inherits CheckedListBox

        Public Shadows Event Click()
        Private mNewIndex As Integer = -1
        Private mPorCodigo As Boolean

        ''' <summary>
        ''' This stub only stores the value and nothing here reads it, so designer item data never
        ''' reaches the items and each item starts with ItemData 0.
        ''' </summary>
        Public Property ItemDataValues As String

        Public Sub AddItem(ByVal Item As Object, Optional ByVal Index As Integer = -1)
            mNewIndex = Adiciona(Items, Item, Index)
        End Sub

        Public Sub Clear()
            Items.Clear()
            mNewIndex = -1
        End Sub

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                If Index < 0 OrElse Index >= Items.Count Then Return ""
                Return Items(Index).ToString()
            End Get
        End Property

        Public Property ItemData(ByVal Index As Integer) As Integer
            Get
                Return ItemDe(Items, Index).Dado
            End Get
            Set(ByVal value As Integer)
                ItemDe(Items, Index).Dado = value
            End Set
        End Property

        Public Property Selected(ByVal Index As Integer) As Boolean
            Get
                Return GetItemChecked(Index)
            End Get
            Set(ByVal value As Boolean)
                If GetItemChecked(Index) = value Then Return
                mPorCodigo = True
                Try
                    SetItemChecked(Index, value)
                Finally
                    mPorCodigo = False
                End Try
                If Not EmInicializacao(Me) Then RaiseEvent Click()
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return CheckedIndices.Count
            End Get
        End Property

        Protected Overrides Sub OnItemCheck(ByVal ice As ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            ' the new check is in place only after ItemCheck: Click follows once it is
            If mPorCodigo OrElse EmInicializacao(Me) OrElse Not IsHandleCreated Then Return
            BeginInvoke(New MethodInvoker(Sub() RaiseEvent Click()))
        End Sub
    End Class

End Namespace
