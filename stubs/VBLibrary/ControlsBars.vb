' Stand-in for the migration runtime's VB6 menus, Toolbar/Button and StatusBar over the WinForms MenuStrip, ToolStrip and StatusStrip the designer pairs them with.
Imports System.ComponentModel

Namespace VBLibrary

    Public Class VB6MainMenu
        Inherits MenuStrip
    End Class

    ''' <summary>A VB6 menu item. Visible is the item's own setting (not whether it is on screen now).</summary>
    Public Class VB6Menu
        Inherits ToolStripMenuItem

        Public Property HelpContextID As Integer

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Shadows Property Visible As Boolean
            Get
                Return Available
            End Get
            Set(ByVal value As Boolean)
                Available = value
            End Set
        End Property
    End Class

    ''' <summary>Reads "Name&lt;CR&gt;Value&lt;LF&gt;" pairs the designer keeps in a Tag (Key, Style, AutoSize …).</summary>
    Friend Module VB6Tags
        Function ValorTag(ByVal Tag As Object, ByVal Nome As String) As String
            For Each par As String In CStr(If(Tag, "")).Split(ChrW(10))
                Dim p As Integer = par.IndexOf(ChrW(13))
                If p > 0 AndAlso String.Equals(par.Substring(0, p), Nome, StringComparison.OrdinalIgnoreCase) Then Return par.Substring(p + 1)
            Next
            Return ""
        End Function
    End Module

    ''' <summary>A button of a VB6 Toolbar over its ToolStripItem; Key comes from the item's Tag unless set.</summary>
    Public Class VB6Button
        Private mKey As String

        Public ReadOnly Property Item As ToolStripItem
        Public ReadOnly Property Index As Integer

        Public Sub New(ByVal Item As ToolStripItem, ByVal Index As Integer, Optional ByVal Key As String = Nothing)
            Me.Item = Item
            Me.Index = Index
            mKey = Key
        End Sub

        Public Property Key As String
            Get
                Return If(mKey, ValorTag(Item.Tag, "Key"))
            End Get
            Set(ByVal value As String)
                mKey = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return Item.Enabled
            End Get
            Set(ByVal value As Boolean)
                Item.Enabled = value
            End Set
        End Property
    End Class

    ''' <summary>The Buttons of a Toolbar: by 1-based index (separators count, as in VB6) or by Key.</summary>
    Public Class VB6Buttons
        Private ReadOnly mBarra As VB6Toolbar

        Friend Sub New(ByVal Barra As VB6Toolbar)
            mBarra = Barra
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mBarra.Botoes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As VB6Button
            Get
                Dim lista As List(Of VB6Button) = mBarra.Botoes
                If TypeOf Index Is String Then
                    For Each b As VB6Button In lista
                        If String.Equals(b.Key, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return b
                    Next
                    Throw New ArgumentException("Botão '" & CStr(Index) & "' não existe")
                End If
                Return lista(CInt(Index) - 1)
            End Get
        End Property
    End Class

    ''' <summary>A VB6 Toolbar over the ToolStrip the designer pairs it with; ButtonClick(Button) on each click.</summary>
    Public Class VB6Toolbar
        Inherits Control
        Implements ISupportInitialize

        Public Event ButtonClick(ByVal Button As VB6Button)

        Private mToolStrip As ToolStrip
        Private ReadOnly mBotoes As New Dictionary(Of ToolStripItem, VB6Button)

        Public Property ImageList As VB6ImageList
        Public Property ButtonHeight As Single
        Public Property ButtonWidth As Single

        Public Sub New()
            Visible = False
        End Sub

        ''' <summary>The paired ToolStrip: each of its buttons (also those added after pairing, as the designer
        ''' does) raises ButtonClick when clicked.</summary>
        Public Property ToolStrip As ToolStrip
            Get
                Return mToolStrip
            End Get
            Set(ByVal value As ToolStrip)
                mToolStrip = value
                If value Is Nothing Then Return
                AddHandler value.ItemAdded, Sub(s, e) Liga(e.Item)
                For Each it As ToolStripItem In value.Items
                    Liga(it)
                Next
            End Set
        End Property

        Private Sub Liga(ByVal it As ToolStripItem)
            RemoveHandler it.Click, AddressOf Clicado
            AddHandler it.Click, AddressOf Clicado
        End Sub

        Public ReadOnly Property Buttons As New VB6Buttons(Me)

        Friend ReadOnly Property Botoes As List(Of VB6Button)
            Get
                Dim lista As New List(Of VB6Button)
                If mToolStrip Is Nothing Then Return lista
                For i As Integer = 0 To mToolStrip.Items.Count - 1
                    lista.Add(BotaoDe(mToolStrip.Items(i), i + 1))
                Next
                Return lista
            End Get
        End Property

        Private Function BotaoDe(ByVal it As ToolStripItem, ByVal Index As Integer) As VB6Button
            Dim b As VB6Button = Nothing
            If Not mBotoes.TryGetValue(it, b) OrElse b.Index <> Index Then
                b = New VB6Button(it, Index)
                mBotoes(it) = b
            End If
            Return b
        End Function

        Private Sub Clicado(ByVal sender As Object, ByVal e As EventArgs)
            Dim it As ToolStripItem = CType(sender, ToolStripItem)
            If it.Owner IsNot mToolStrip OrElse TypeOf it Is ToolStripSeparator OrElse Not it.Enabled Then Return
            RaiseEvent ButtonClick(BotaoDe(it, mToolStrip.Items.IndexOf(it) + 1))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The Panels of a StatusBar, 1-based as in VB6.</summary>
    Public Class VB6Panels
        Private ReadOnly mBarra As VB6StatusBar

        Friend Sub New(ByVal Barra As VB6StatusBar)
            mBarra = Barra
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mBarra.StatusStrip.Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As ToolStripItem
            Get
                Return mBarra.StatusStrip.Items(Index - 1)
            End Get
        End Property
    End Class

    ''' <summary>A VB6 StatusBar over the StatusStrip the designer pairs it with. Panels with AutoSize 1 (spring)
    ''' in their Tag take the free width.</summary>
    Public Class VB6StatusBar
        Inherits Control
        Implements ISupportInitialize

        Private mStatusStrip As StatusStrip

        Public Sub New()
            Visible = False
        End Sub

        Public ReadOnly Property Panels As New VB6Panels(Me)

        Public Property StatusStrip As StatusStrip
            Get
                Return mStatusStrip
            End Get
            Set(ByVal value As StatusStrip)
                mStatusStrip = value
                AjustaPaineis()
            End Set
        End Property

        ''' <summary>VB6 AutoSize of each panel (in its Tag): 1 takes the free width, 2 fits the text.</summary>
        Private Sub AjustaPaineis()
            If mStatusStrip Is Nothing Then Return
            For Each it As ToolStripItem In mStatusStrip.Items
                Dim painel As ToolStripStatusLabel = TryCast(it, ToolStripStatusLabel)
                If painel Is Nothing Then Continue For
                Select Case ValorTag(it.Tag, "AutoSize")
                    Case "1" : painel.Spring = True
                    Case "2" : painel.AutoSize = True
                End Select
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The designer adds the panels after pairing the strip: they are read here.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            AjustaPaineis()
        End Sub
    End Class

End Namespace
