' Stand-in for the migration runtime's VB6 forms (VB6Form, VB6MdiForm) over WinForms Form: VB6 Load/QueryUnload/Unload, Show modes, MDI children, twips.
Namespace VBLibrary

    ''' <summary>A VB6 form. Load is raised once, by Load6 or before the first Show; Unload6 and closing the window
    ''' raise QueryUnload then Unload (a nonzero Cancel stops it) and then close and dispose the form, so the default
    ''' instance is made anew on its next use.</summary>
    Public Class VB6Form
        Inherits Form

        Public Shadows Event Load()
        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)
        Public Event Unload(ByRef Cancel As Short)

        ''' <summary>VB6 UnloadMode values.</summary>
        Public Const vbFormControlMenu As Short = 0, vbFormCode As Short = 1, vbAppWindows As Short = 2, vbAppTaskManager As Short = 3, vbFormMDIForm As Short = 4

        Private mCarregado As Boolean
        Private mDescarregando As Boolean
        Private mDescarregado As Boolean
        Private mModal As Boolean
        Private mEscondido As Boolean
        Private mMousePointer As VBRUN.MousePointerConstants
        Private Shared ReadOnly mModais As New List(Of VB6Form)

        Public Property ObjectIsInitializing As Boolean
        Public Property MDIChild As Boolean
        Public Property HelpContextID As Integer

        ''' <summary>The form's tooltip provider (the designers set the controls' ToolTipText on it).</summary>
        Public ReadOnly Property ToolTip1 As New ToolTip()

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then ToolTip1.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub SetFocus()
            Activate()
            Focus()
        End Sub

        Protected Overridable Sub InitializeComponents()
        End Sub

        ''' <summary>True once Load ran and until the form is unloaded.</summary>
        Public ReadOnly Property IsLoaded6 As Boolean
            Get
                Return mCarregado AndAlso Not mDescarregado AndAlso Not IsDisposed
            End Get
        End Property

        ''' <summary>Raises Load once (VB6 loads a form before it is first shown or when Load is called).</summary>
        Public Sub Carrega6()
            If mCarregado OrElse IsDisposed Then Return
            mCarregado = True
            FormsCarregados.Add(Me)
            RaiseEvent Load()
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            Carrega6()
        End Sub

        ''' <summary>VB6 Show: modal runs a dialog over the open modal dialog, else the MDI form; modeless shows an MDI child
        ''' inside the loaded MDI form, other forms on their own.</summary>
        Public Shadows Sub Show(Optional ByVal Modal As VBRUN.FormShowConstants = VBRUN.FormShowConstants.vbModeless, Optional ByVal OwnerForm As Object = Nothing)
            Carrega6()
            If mDescarregado OrElse IsDisposed Then Return
            Dim dono As Form = TryCast(OwnerForm, Form)
            If Modal = VBRUN.FormShowConstants.vbModal Then
                If dono Is Nothing Then dono = If(mModais.LastOrDefault(Function(f) f.Visible), If(CType(VB6MdiForm.Atual, Form), Form.ActiveForm))
                If dono Is Me OrElse (dono IsNot Nothing AndAlso (dono.IsDisposed OrElse Not dono.Visible)) Then dono = Nothing
                mModal = True
                mModais.Add(Me)
                Try
                    If dono Is Nothing Then ShowDialog() Else ShowDialog(dono)
                Finally
                    mModais.Remove(Me)
                    mModal = False
                    mEscondido = False
                End Try
                If mDescarregado AndAlso Not IsDisposed Then Dispose()
            Else
                Dim mdi As VB6MdiForm = VB6MdiForm.Atual
                If MDIChild AndAlso mdi IsNot Nothing AndAlso mdi IsNot Me AndAlso MdiParent Is Nothing Then MdiParent = mdi
                If Visible Then
                    Activate()
                ElseIf dono IsNot Nothing AndAlso MdiParent Is Nothing Then
                    MyBase.Show(dono)
                Else
                    MyBase.Show()
                End If
            End If
        End Sub

        ''' <summary>VB6 Unload: QueryUnload, then Unload, then the form is closed and disposed. False when cancelled.</summary>
        Public Overridable Function Descarrega6(ByVal UnloadMode As Short) As Boolean
            If mDescarregado OrElse IsDisposed Then Return True
            If Not mCarregado Then
                mDescarregado = True
                Dispose()
                Return True
            End If
            If Not PerguntaDescarga(UnloadMode) Then Return False
            If Not FinalizaDescarga() Then Return False
            Fecha()
            Return True
        End Function

        ''' <summary>Raises QueryUnload; False when the handler cancels.</summary>
        Friend Overridable Function PerguntaDescarga(ByVal UnloadMode As Short) As Boolean
            Dim cancel As Short = 0
            RaiseEvent QueryUnload(cancel, UnloadMode)
            Return cancel = 0
        End Function

        ''' <summary>Raises Unload; when not cancelled the form counts as unloaded.</summary>
        Friend Function FinalizaDescarga() As Boolean
            Dim cancel As Short = 0
            RaiseEvent Unload(cancel)
            If cancel <> 0 Then Return False
            mDescarregado = True
            FormsCarregados.Remove(Me)
            Return True
        End Function

        ''' <summary>Closes the window of an unloaded form; a modal dialog is disposed by Show when its loop ends.</summary>
        Friend Sub Fecha()
            If IsDisposed Then Return
            mDescarregando = True
            Try
                If mModal Then
                    Close()
                ElseIf Visible Then
                    Close()
                    If Not IsDisposed AndAlso Not mModal Then Dispose()
                Else
                    Dispose()
                End If
            Finally
                mDescarregando = False
            End Try
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.Cancel OrElse mDescarregando OrElse mDescarregado OrElse Not mCarregado Then Return
            If mEscondido Then Return
            Dim modo As Short
            Select Case e.CloseReason
                Case CloseReason.MdiFormClosing : modo = vbFormMDIForm
                Case CloseReason.WindowsShutDown : modo = vbAppWindows
                Case CloseReason.TaskManagerClosing : modo = vbAppTaskManager
                Case CloseReason.UserClosing : modo = vbFormControlMenu
                Case Else : modo = vbFormCode
            End Select
            Dim mdi As VB6MdiForm = TryCast(MdiParent, VB6MdiForm)
            If modo = vbFormMDIForm AndAlso mdi IsNot Nothing AndAlso Not mdi.PerguntaDescarga(vbFormControlMenu) Then
                e.Cancel = True
                Return
            End If
            If Not PerguntaDescarga(modo) OrElse Not FinalizaDescarga() Then e.Cancel = True
        End Sub

        ''' <summary>Hide of a modal dialog ends its loop without unloading it (WinForms closes the dialog then).</summary>
        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            If Not value AndAlso mModal AndAlso Not mDescarregando Then mEscondido = True
            MyBase.SetVisibleCore(value)
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            If Not mModal AndAlso Not mEscondido Then mDescarregado = True
            If mDescarregado Then FormsCarregados.Remove(Me)
            MyBase.OnFormClosed(e)
        End Sub

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property MaxButton As Boolean
            Get
                Return MaximizeBox
            End Get
            Set(ByVal value As Boolean)
                MaximizeBox = value
            End Set
        End Property

        Public Property MinButton As Boolean
            Get
                Return MinimizeBox
            End Get
            Set(ByVal value As Boolean)
                MinimizeBox = value
            End Set
        End Property

        Public Shadows Property BorderStyle As VBRUN.FormBorderStyleConstants
            Get
                Select Case FormBorderStyle
                    Case Windows.Forms.FormBorderStyle.None : Return VBRUN.FormBorderStyleConstants.vbBSNone
                    Case Windows.Forms.FormBorderStyle.FixedSingle : Return VBRUN.FormBorderStyleConstants.vbFixedSingle
                    Case Windows.Forms.FormBorderStyle.FixedDialog : Return VBRUN.FormBorderStyleConstants.vbFixedDouble
                    Case Windows.Forms.FormBorderStyle.FixedToolWindow : Return VBRUN.FormBorderStyleConstants.vbFixedToolWindow
                    Case Windows.Forms.FormBorderStyle.SizableToolWindow : Return VBRUN.FormBorderStyleConstants.vbSizableToolWindow
                    Case Else : Return VBRUN.FormBorderStyleConstants.vbSizable
                End Select
            End Get
            Set(ByVal value As VBRUN.FormBorderStyleConstants)
                Select Case value
                    Case VBRUN.FormBorderStyleConstants.vbBSNone : FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    Case VBRUN.FormBorderStyleConstants.vbFixedSingle : FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                    Case VBRUN.FormBorderStyleConstants.vbFixedDouble : FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
                    Case VBRUN.FormBorderStyleConstants.vbFixedToolWindow : FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
                    Case VBRUN.FormBorderStyleConstants.vbSizableToolWindow : FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
                    Case Else : FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                End Select
            End Set
        End Property

        ''' <summary>VB6 MousePointer: the cursor over the form, shown at once (also during long work in a handler).</summary>
        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return mMousePointer
            End Get
            Set(ByVal value As VBRUN.MousePointerConstants)
                mMousePointer = value
                Cursor = CursorDe(value)
                Cursor.Current = Cursor
            End Set
        End Property

        ' Position and size in twips, as the VB6 code sets them.
        Public Shadows Property Left As Integer
            Get
                Return TwipsDePx(MyBase.Left)
            End Get
            Set(ByVal value As Integer)
                MyBase.Left = PxDeTwips(value)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return TwipsDePx(MyBase.Top)
            End Get
            Set(ByVal value As Integer)
                MyBase.Top = PxDeTwips(value)
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return TwipsDePx(MyBase.Width)
            End Get
            Set(ByVal value As Integer)
                MyBase.Width = PxDeTwips(value)
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return TwipsDePx(MyBase.Height)
            End Get
            Set(ByVal value As Integer)
                MyBase.Height = PxDeTwips(value)
            End Set
        End Property

        Public ReadOnly Property ScaleWidth As Integer
            Get
                Return TwipsDePx(ClientSize.Width)
            End Get
        End Property

        Public ReadOnly Property ScaleHeight As Integer
            Get
                Return TwipsDePx(ClientSize.Height)
            End Get
        End Property

        ''' <summary>VB6 Controls("name"): a control or component of the form by name.</summary>
        Public Function Controls6(ByVal Name As String) As Object
            Dim t As Type = [GetType]()
            Do While t IsNot Nothing AndAlso t IsNot GetType(VB6Form)
                For Each fi As Reflection.FieldInfo In t.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly)
                    If String.Equals(fi.Name, Name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(fi.Name, "_" & Name, StringComparison.OrdinalIgnoreCase) Then Return fi.GetValue(Me)
                Next
                t = t.BaseType
            Loop
            Dim achados As Control() = Controls.Find(Name, True)
            If achados.Length > 0 Then Return achados(0)
            Throw New ArgumentException("Controle '" & Name & "' não existe em " & Me.Name)
        End Function

        Friend Shared Function CursorDe(ByVal mp As VBRUN.MousePointerConstants) As Cursor
            Select Case mp
                Case VBRUN.MousePointerConstants.vbHourglass : Return Cursors.WaitCursor
                Case VBRUN.MousePointerConstants.vbArrow : Return Cursors.Arrow
                Case Else : Return Cursors.Default
            End Select
        End Function
    End Class

    ''' <summary>A VB6 MDI form: the container of the MDIChild forms shown while it is loaded. Unloading it asks
    ''' QueryUnload of itself and of every child first, then unloads the children and itself.</summary>
    Public Class VB6MdiForm
        Inherits VB6Form

        Private Shared mAtual As VB6MdiForm
        Private mPerguntado As Boolean

        ''' <summary>The MDI form of the program (the last one made that is still alive).</summary>
        Public Shared ReadOnly Property Atual As VB6MdiForm
            Get
                If mAtual IsNot Nothing AndAlso mAtual.IsDisposed Then mAtual = Nothing
                Return mAtual
            End Get
        End Property

        Public Sub New()
            IsMdiContainer = True
            mAtual = Me
        End Sub

        ''' <summary>VB6 MDIForm.ActiveForm: the active child (Nothing when none is open).</summary>
        Public Shadows ReadOnly Property ActiveForm As Form
            Get
                Return ActiveMdiChild
            End Get
        End Property

        Friend Overrides Function PerguntaDescarga(ByVal UnloadMode As Short) As Boolean
            If mPerguntado Then Return True
            If Not MyBase.PerguntaDescarga(UnloadMode) Then Return False
            mPerguntado = True
            Return True
        End Function

        Public Overrides Function Descarrega6(ByVal UnloadMode As Short) As Boolean
            If Not IsLoaded6 Then Return MyBase.Descarrega6(UnloadMode)
            Try
                If Not PerguntaDescarga(UnloadMode) Then Return False
                Dim filhos As New List(Of VB6Form)
                For Each f As Form In MdiChildren
                    Dim vf As VB6Form = TryCast(f, VB6Form)
                    If vf IsNot Nothing AndAlso vf.IsLoaded6 Then filhos.Add(vf)
                Next
                For Each vf As VB6Form In filhos
                    If Not vf.PerguntaDescarga(vbFormMDIForm) Then Return False
                Next
                For Each vf As VB6Form In filhos
                    If Not vf.FinalizaDescarga() Then Return False
                    vf.Fecha()
                Next
                Return MyBase.Descarrega6(UnloadMode)
            Finally
                mPerguntado = False
            End Try
        End Function

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            mPerguntado = False
        End Sub
    End Class

End Namespace
