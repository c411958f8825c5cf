' Stand-in for the migration runtime's VB6 TreeView, Nodes and Node (MSComctlLib) over the WinForms TreeView.
Namespace VBLibrary

    Public Class VB6TreeView
        Inherits TreeView

        Public Event DblClick()
        Public Event NodeClick(ByVal Node As VB6Node)

        ''' <summary>Every node in the order it was added: VB6 Nodes(i) and Node.Index count in it from 1.</summary>
        Friend ReadOnly Lista As New List(Of VB6Node)
        Private ReadOnly mNodes As VB6Nodes
        Private mEstilo As MSComctlLib.TreeStyleConstants = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
        Private mIndentacao As Single

        Public Sub New()
            mNodes = New VB6Nodes(Me)
            HideSelection = False
        End Sub

        Public Shadows ReadOnly Property Nodes As VB6Nodes
            Get
                Return mNodes
            End Get
        End Property

        Public Property SelectedItem As VB6Node
            Get
                Return TryCast(SelectedNode, VB6Node)
            End Get
            Set(ByVal v As VB6Node)
                SelectedNode = v
            End Set
        End Property

        ''' <summary>Takes the VB6ImageList wrapper (its WinForms ImageList is used) or a WinForms ImageList.</summary>
        Public Shadows Property ImageList As Object
            Get
                Return MyBase.ImageList
            End Get
            Set(ByVal v As Object)
                If v Is Nothing OrElse TypeOf v Is ImageList Then MyBase.ImageList = CType(v, ImageList) Else MyBase.ImageList = CType(v.ImageList, ImageList)
            End Set
        End Property

        Public Shadows Property LabelEdit As MSComctlLib.LabelEditConstants
            Get
                Return If(MyBase.LabelEdit, MSComctlLib.LabelEditConstants.tvwAutomatic, MSComctlLib.LabelEditConstants.tvwManual)
            End Get
            Set(ByVal v As MSComctlLib.LabelEditConstants)
                MyBase.LabelEdit = (v = MSComctlLib.LabelEditConstants.tvwAutomatic)
            End Set
        End Property

        ''' <summary>6 and 7 show tree lines and plus/minus signs.</summary>
        Public Property Style As MSComctlLib.TreeStyleConstants
            Get
                Return mEstilo
            End Get
            Set(ByVal v As MSComctlLib.TreeStyleConstants)
                mEstilo = v
                ' Only the lines and plus/minus parts of the style are applied; the picture part
                ' is ignored, so the styles without pictures (0, 2, 4, 6) still draw the ImageList
                ' images, unlike VB6.
                ShowLines = v >= 4
                ShowPlusMinus = (v = 2 OrElse v = 3 OrElse v >= 6)
            End Set
        End Property

        ''' <summary>In twips; the screen keeps a least indent.</summary>
        Public Property Indentation As Single
            Get
                Return mIndentacao
            End Get
            Set(ByVal v As Single)
                mIndentacao = v
                Indent = Math.Max(PxDeTwips(v), 19)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return TwipsDePx(MyBase.Top)
            End Get
            Set(ByVal v As Integer)
                MyBase.Top = PxDeTwips(v)
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return TwipsDePx(MyBase.Height)
            End Get
            Set(ByVal v As Integer)
                MyBase.Height = PxDeTwips(v)
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick()
        End Sub

        ''' <summary>NodeClick: a click on a node (not on its plus/minus sign) or a move with the keyboard.</summary>
        Protected Overrides Sub OnNodeMouseClick(ByVal e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            Dim no As VB6Node = TryCast(e.Node, VB6Node)
            If no Is Nothing OrElse e.Button <> MouseButtons.Left Then Exit Sub
            If HitTest(e.Location).Location = TreeViewHitTestLocations.PlusMinus Then Exit Sub
            SelectedNode = no
            RaiseEvent NodeClick(no)
        End Sub

        ''' <summary>Does what a user's click on the node does (selects it, raises NodeClick). For driving a screen without a mouse.</summary>
        Public Sub ClicaNo(ByVal Node As VB6Node)
            SelectedNode = Node
            RaiseEvent NodeClick(Node)
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If e.Action = TreeViewAction.ByKeyboard AndAlso TypeOf e.Node Is VB6Node Then RaiseEvent NodeClick(DirectCast(e.Node, VB6Node))
        End Sub

    End Class

    ''' <summary>VB6 Nodes collection: Add(relative, relationship, key, text, image, selectedImage), Item(index or key), Count, Clear.</summary>
    Public Class VB6Nodes
        Private ReadOnly Arvore As VB6TreeView

        Friend Sub New(ByVal arvore As VB6TreeView)
            Me.Arvore = arvore
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Arvore.Lista.Count
            End Get
        End Property

        ''' <summary>By Index (from 1) or by Key; error 35601 when there is no such node.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As VB6Node
            Get
                Dim no As VB6Node = Nothing
                If TypeOf Index Is String Then
                    no = Arvore.Lista.Find(Function(n) n.Key = CStr(Index))
                ElseIf CInt(Index) >= 1 AndAlso CInt(Index) <= Arvore.Lista.Count Then
                    no = Arvore.Lista(CInt(Index) - 1)
                End If
                If no Is Nothing Then Err.Raise(35601, "Nodes", "Element not found")
                Return no
            End Get
        End Property

        Public Function Add(Optional ByVal Relative As Object = Nothing, Optional ByVal Relationship As Object = Nothing, Optional ByVal Key As Object = Nothing, Optional ByVal Text As Object = Nothing, Optional ByVal Image As Object = Nothing, Optional ByVal SelectedImage As Object = Nothing) As VB6Node
            Dim chave As String = If(Key Is Nothing, "", CStr(Key))
            If chave <> "" AndAlso Arvore.Lista.Exists(Function(n) n.Key = chave) Then Err.Raise(35602, "Nodes", "Key is not unique in collection")
            Dim no As New VB6Node(Arvore)
            no.Name = chave
            no.Text = If(Text Is Nothing, "", CStr(Text))
            If Image IsNot Nothing AndAlso Not (TypeOf Image Is Integer AndAlso CInt(Image) = 0) Then no.Image = Image

            Dim rel As TreeNode = Nothing
            If TypeOf Relative Is TreeNode Then
                rel = DirectCast(Relative, TreeNode)
            ElseIf Relative IsNot Nothing AndAlso CStr(Relative) <> "" Then
                rel = Item(Relative)
            End If
            Dim tipo As MSComctlLib.TreeRelationshipConstants = If(Relationship Is Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, CType(CInt(Relationship), MSComctlLib.TreeRelationshipConstants))
            Dim raiz As TreeNodeCollection = DirectCast(Arvore, TreeView).Nodes
            If rel Is Nothing Then
                If tipo = MSComctlLib.TreeRelationshipConstants.tvwFirst Then raiz.Insert(0, no) Else raiz.Add(no)
            ElseIf tipo = MSComctlLib.TreeRelationshipConstants.tvwChild Then
                rel.Nodes.Add(no)
                Dim pai As VB6Node = TryCast(rel, VB6Node)
                If pai IsNot Nothing AndAlso pai.Expanded Then rel.Expand()
            Else
                Dim irmaos As TreeNodeCollection = If(rel.Parent Is Nothing, raiz, rel.Parent.Nodes)
                Select Case tipo
                    Case MSComctlLib.TreeRelationshipConstants.tvwFirst : irmaos.Insert(0, no)
                    Case MSComctlLib.TreeRelationshipConstants.tvwLast : irmaos.Add(no)
                    Case MSComctlLib.TreeRelationshipConstants.tvwPrevious : irmaos.Insert(rel.Index, no)
                    Case Else : irmaos.Insert(rel.Index + 1, no)
                End Select
            End If
            Arvore.Lista.Add(no)
            Return no
        End Function

        Public Sub Clear()
            DirectCast(Arvore, TreeView).Nodes.Clear()
            Arvore.Lista.Clear()
        End Sub
    End Class

    ''' <summary>VB6 Node over a WinForms TreeNode: Key, Index (from 1 in Nodes), Image (from 1 in the ImageList), Expanded.</summary>
    Public Class VB6Node
        Inherits TreeNode

        Private ReadOnly Arvore As VB6TreeView
        Private mImagem As Object
        Private mExpandido As Boolean

        Friend Sub New(ByVal arvore As VB6TreeView)
            Me.Arvore = arvore
        End Sub

        Public Property Key As String
            Get
                Return Name
            End Get
            Set(ByVal v As String)
                Name = v
            End Set
        End Property

        Public Shadows ReadOnly Property Index As Integer
            Get
                Return Arvore.Lista.IndexOf(Me) + 1
            End Get
        End Property

        Public Shadows ReadOnly Property Parent As VB6Node
            Get
                Return TryCast(MyBase.Parent, VB6Node)
            End Get
        End Property

        Public ReadOnly Property FirstSibling As VB6Node
            Get
                Dim irmaos As TreeNodeCollection = If(MyBase.Parent Is Nothing, DirectCast(Arvore, TreeView).Nodes, MyBase.Parent.Nodes)
                Return TryCast(irmaos(0), VB6Node)
            End Get
        End Property

        ''' <summary>Kept even while the node has no children: children added later show expanded, as in VB6.</summary>
        Public Property Expanded As Boolean
            Get
                ' Gives back the last value set in code, not the node's state: expanding or
                ' collapsing with the mouse or keyboard leaves it unchanged, whereas VB6's
                ' Expanded follows the current state.
                Return mExpandido
            End Get
            Set(ByVal v As Boolean)
                mExpandido = v
                If v Then Expand() Else Collapse()
            End Set
        End Property

        ''' <summary>Index from 1 (or key) into the tree's ImageList.</summary>
        Public Property Image As Object
            Get
                Return mImagem
            End Get
            Set(ByVal v As Object)
                mImagem = v
                If TypeOf v Is String Then
                    ImageKey = CStr(v) : SelectedImageKey = CStr(v)
                Else
                    ImageIndex = CInt(v) - 1 : SelectedImageIndex = CInt(v) - 1
                End If
            End Set
        End Property
    End Class

End Namespace
