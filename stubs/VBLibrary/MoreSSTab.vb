' Stand-in for the migration runtime's VB6 SSTab (TabDlg) over the WinForms TabControl.
Namespace VBLibrary

    ''' <summary>Tab is the selected page (from 0); TabEnabled(i) = False keeps the user off page i;
    ''' Click(PreviousTab) follows every change of Tab once the designer has built the control.</summary>
    Public Class VB6SSTabBase
        Inherits TabControl
        Implements System.ComponentModel.ISupportInitialize

        Public Shadows Event Click(ByRef PreviousTab As Short)

        Private ReadOnly Desabilitadas As New HashSet(Of Integer)
        Private mAnterior As Integer = -1
        Private mIniciando As Boolean
        Private mPorCodigo As Boolean   ' Tab being set by the code, which may pick a disabled page

        Public Property TabCaptionAlignment As StringAlignment = StringAlignment.Center
        Public Property TabMaxWidth As Single

        Public Property Tab As Short
            Get
                Return CShort(SelectedIndex)
            End Get
            Set(ByVal v As Short)
                If v < 0 OrElse v >= TabCount Then Exit Property
                mPorCodigo = True
                SelectedIndex = v
                mPorCodigo = False
                If mAnterior <> SelectedIndex Then Mudou() ' the TabControl gives no event before its window exists
            End Set
        End Property

        Public Property TabEnabled(ByVal Index As Short) As Boolean
            Get
                Return Not Desabilitadas.Contains(Index)
            End Get
            Set(ByVal v As Boolean)
                If v Then Desabilitadas.Remove(Index) Else Desabilitadas.Add(Index)
                If Index < TabCount Then TabPages(Index).Enabled = v
            End Set
        End Property

        Public Property TabCaption(ByVal Index As Short) As String
            Get
                Return TabPages(Index).Text
            End Get
            Set(ByVal v As String)
                TabPages(Index).Text = v
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            mIniciando = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            mIniciando = False
            mAnterior = SelectedIndex
        End Sub

        ''' <summary>The user cannot pick a disabled page (the code still can, through Tab).</summary>
        Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            If e.Action = TabControlAction.Selecting AndAlso Desabilitadas.Contains(e.TabPageIndex) AndAlso Not mPorCodigo AndAlso (Focused OrElse MouseButtons <> MouseButtons.None) Then e.Cancel = True
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If mAnterior <> SelectedIndex Then Mudou()
        End Sub

        Private Sub Mudou()
            Dim anterior As Short = CShort(Math.Max(mAnterior, 0))
            mAnterior = SelectedIndex
            If Not mIniciando AndAlso FindForm() IsNot Nothing Then RaiseEvent Click(anterior)
        End Sub

    End Class

    ''' <summary>SSTab as the forms place it, with the set_ spellings the migrated code also calls (they can only
    ''' sit in a class derived from the one holding the properties).</summary>
    Public Class VB6SSTab
        Inherits VB6SSTabBase

        Public Shadows Sub set_TabEnabled(ByVal Index As Short, ByVal Value As Boolean)
            TabEnabled(Index) = Value
        End Sub

        Public Shadows Sub set_TabCaption(ByVal Index As Short, ByVal Value As String)
            TabCaption(Index) = Value
        End Sub
    End Class

End Namespace
