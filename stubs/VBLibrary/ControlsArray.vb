' Stand-in for the migration runtime's VB6 control arrays: elements by the _NNN index of their names, events sent to the form's <array>_<Event>(Index, ...).
Imports System.Linq.Expressions
Imports System.Reflection

Namespace VBLibrary

    ''' <summary>A VB6 control array. Each element's index is the number after the last "_" of its Name. When an
    ''' element raises one of its VB6 events (those the wrapper declares, plus Click, DoubleClick as DblClick,
    ''' GotFocus, LostFocus) the owning form's method &lt;array&gt;_&lt;Event&gt;(Index, args...) is called, ByRef
    ''' arguments going back to the element (e.g. KeyAscii).</summary>
    Public Class VB6ControlArray(Of T)
        Implements IEnumerable(Of T)

        Private ReadOnly mItens As New SortedDictionary(Of Integer, T)
        Private mNome As String
        Private Shared ReadOnly EventosWinForms As String() = {"Click", "DoubleClick", "GotFocus", "LostFocus"}

        Public Sub New(ByVal Elementos() As T)
            For Each e As T In Elementos
                Adiciona(IndiceDe(e), e)
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As T
            Get
                Dim e As T = Nothing
                If Not mItens.TryGetValue(Index, e) Then Throw New IndexOutOfRangeException("O elemento " & Index & " da matriz de controles não existe")
                Return e
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mItens.Count
            End Get
        End Property

        Public ReadOnly Property LBound As Integer
            Get
                Return If(mItens.Count = 0, 0, mItens.Keys.First())
            End Get
        End Property

        Public ReadOnly Property UBound As Integer
            Get
                Return If(mItens.Count = 0, -1, mItens.Keys.Last())
            End Get
        End Property

        ''' <summary>VB6 Load X(Index): a new element copied from the lowest one, placed after the last one.</summary>
        Public Sub Load(ByVal Index As Integer)
            If mItens.ContainsKey(Index) Then Throw New InvalidOperationException("O elemento " & Index & " já existe")
            Dim modelo As Object = mItens(LBound), ultimo As Object = mItens(UBound)
            Dim novo As Object = Activator.CreateInstance(modelo.GetType())
            Dim nome As String = NomeBase(modelo) & "_" & Index.ToString("000")
            If TypeOf modelo Is ToolStripItem Then
                Dim m As ToolStripItem = CType(modelo, ToolStripItem), n As ToolStripItem = CType(novo, ToolStripItem)
                n.Name = nome
                n.Text = m.Text
                n.Font = m.Font
                n.Enabled = m.Enabled
                n.Visible = m.Visible
                If TypeOf m Is ToolStripMenuItem Then CType(n, ToolStripMenuItem).Checked = CType(m, ToolStripMenuItem).Checked
                Dim dono As ToolStripItemCollection = If(CType(ultimo, ToolStripItem).OwnerItem IsNot Nothing,
                    CType(CType(ultimo, ToolStripItem).OwnerItem, ToolStripDropDownItem).DropDownItems, CType(ultimo, ToolStripItem).Owner.Items)
                dono.Insert(dono.IndexOf(CType(ultimo, ToolStripItem)) + 1, n)
            Else
                Dim m As Control = CType(modelo, Control), n As Control = CType(novo, Control)
                n.Name = nome
                n.Bounds = m.Bounds
                n.Font = m.Font
                n.Text = m.Text
                n.Enabled = m.Enabled
                ' As with VB6's Load, the new control starts hidden. Unlike VB6, which copies most
                ' of the lowest element's properties (its colours, for example), this stub copies
                ' only the name, bounds, font, text and enabled state.
                n.Visible = False
                m.Parent.Controls.Add(n)
            End If
            Adiciona(Index, CType(novo, T))
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return mItens.Values.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Private Shared Function NomeDe(ByVal e As Object) As String
            If TypeOf e Is Control Then Return CType(e, Control).Name
            If TypeOf e Is ToolStripItem Then Return CType(e, ToolStripItem).Name
            Return CStr(CallByName(e, "Name", CallType.Get))
        End Function

        Private Shared Function NomeBase(ByVal e As Object) As String
            Dim n As String = NomeDe(e)
            Dim p As Integer = n.LastIndexOf("_"c)
            Return If(p > 0, n.Substring(0, p), n)
        End Function

        Private Shared Function IndiceDe(ByVal e As Object) As Integer
            Dim n As String = NomeDe(e)
            Dim p As Integer = n.LastIndexOf("_"c), i As Integer
            If p < 0 OrElse Not Integer.TryParse(n.Substring(p + 1), i) Then Throw New ArgumentException("O nome '" & n & "' não termina em _NNN")
            Return i
        End Function

        Private Sub Adiciona(ByVal Index As Integer, ByVal e As T)
            mItens(Index) = e
            Dim vistos As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim t As Type = e.GetType()
            Dim nossa As Assembly = GetType(VB6ControlArray(Of T)).Assembly
            Do While t IsNot Nothing
                For Each ev As EventInfo In t.GetEvents(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                    If Not vistos.Add(If(ev.Name = "DoubleClick", "DblClick", ev.Name)) Then Continue For
                    If t.Assembly Is nossa OrElse Array.IndexOf(EventosWinForms, ev.Name) >= 0 Then Liga(e, ev)
                Next
                t = t.BaseType
            Loop
        End Sub

        ''' <summary>Hooks a handler to the event that passes its arguments to Dispara and copies ByRef ones back.</summary>
        Private Sub Liga(ByVal e As Object, ByVal ev As EventInfo)
            Dim invoke As MethodInfo = ev.EventHandlerType.GetMethod("Invoke")
            Dim ps As ParameterExpression() = invoke.GetParameters().Select(Function(p) Expression.Parameter(p.ParameterType, p.Name)).ToArray()
            Dim winForms As Boolean = ps.Length = 2 AndAlso ps(0).Type Is GetType(Object) AndAlso GetType(EventArgs).IsAssignableFrom(ps(1).Type)
            Dim nomeEvento As String = If(ev.Name = "DoubleClick", "DblClick", ev.Name)
            Dim args As ParameterExpression = Expression.Variable(GetType(Object()), "a")
            Dim corpo As New List(Of Expression)
            If winForms Then
                corpo.Add(Expression.Assign(args, Expression.NewArrayInit(GetType(Object))))
            Else
                corpo.Add(Expression.Assign(args, Expression.NewArrayInit(GetType(Object), ps.Select(Function(p) CType(Expression.Convert(p, GetType(Object)), Expression)))))
            End If
            corpo.Add(Expression.Call(Expression.Constant(Me), GetType(VB6ControlArray(Of T)).GetMethod("Dispara", BindingFlags.NonPublic Or BindingFlags.Instance),
                                      Expression.Constant(e, GetType(Object)), Expression.Constant(nomeEvento), args))
            If Not winForms Then
                For i As Integer = 0 To ps.Length - 1
                    If ps(i).IsByRef Then corpo.Add(Expression.Assign(ps(i), Expression.Convert(Expression.ArrayIndex(args, Expression.Constant(i)), ps(i).Type)))
                Next
            End If
            corpo.Add(Expression.Empty())
            Dim d As [Delegate] = Expression.Lambda(ev.EventHandlerType, Expression.Block({args}, corpo), ps).Compile()
            ev.AddEventHandler(e, d)
        End Sub

        Private Sub Dispara(ByVal e As Object, ByVal Evento As String, ByVal args As Object())
            Dim f As Form = FormDe(e)
            If f Is Nothing OrElse EmInicializacao(e) Then Return
            If mNome Is Nothing Then mNome = NomeNoForm(f)
            Dim nomeMetodo As String = If(mNome, NomeBase(e)) & "_" & Evento
            Dim metodo As MethodInfo = Nothing
            Dim t As Type = f.GetType()
            Do While t IsNot Nothing AndAlso metodo Is Nothing
                For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                    If String.Equals(m.Name, nomeMetodo, StringComparison.OrdinalIgnoreCase) AndAlso m.GetParameters().Length >= 1 Then metodo = m : Exit For
                Next
                t = t.BaseType
            Loop
            If metodo Is Nothing Then Return
            Dim pars As ParameterInfo() = metodo.GetParameters()
            Dim chamada(pars.Length - 1) As Object
            Dim tipoIndice As Type = If(pars(0).ParameterType.IsByRef, pars(0).ParameterType.GetElementType(), pars(0).ParameterType)
            chamada(0) = Convert.ChangeType(IndiceDe(e), tipoIndice)
            For i As Integer = 1 To pars.Length - 1
                If i - 1 < args.Length Then chamada(i) = args(i - 1)
            Next
            Try
                metodo.Invoke(f, chamada)
            Catch ex As TargetInvocationException
                Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            End Try
            For i As Integer = 1 To pars.Length - 1
                If i - 1 < args.Length Then args(i - 1) = chamada(i)
            Next
        End Sub

        ''' <summary>The name of the form's field that holds this array.</summary>
        Private Function NomeNoForm(ByVal f As Form) As String
            Dim t As Type = f.GetType()
            Do While t IsNot Nothing
                For Each fi As FieldInfo In t.GetFields(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                    If fi.FieldType Is Me.GetType() AndAlso fi.GetValue(f) Is Me Then Return fi.Name.TrimStart("_"c)
                Next
                t = t.BaseType
            Loop
            Return Nothing
        End Function
    End Class

End Namespace
