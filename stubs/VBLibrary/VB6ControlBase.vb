' Stand-in for the migration runtime's shared control conventions (Name6/ParentForm, twips, owning form, KeyAscii).
Namespace VBLibrary

    ''' <summary>Components that live outside a form's Controls (ImageList, Timer, Line, CommonDialog): the designer
    ''' sets Name6 and ParentForm on them.</summary>
    Public Interface IVB6Component
        Property Name6 As String
        Property ParentForm As Form
    End Interface

    ''' <summary>Conventions every VB6 wrapper follows:
    ''' - VB6 events are plain Public Events with the VB6 signature (Shadows where the base class has the name:
    '''   KeyPress(ByRef KeyAscii As Short), Click() on option/check/combo/list, Change() ...). WinForms events
    '''   (Click, GotFocus, LostFocus, DoubleClick) are used as they are when VB6 raises them at the same moment.
    ''' - A control array (VB6ControlArray) finds its elements' events by reflection and calls the owning form's
    '''   method &lt;array&gt;_&lt;Event&gt;(Index, args...); the element only has to raise its event.
    ''' - Left/Top/Width/Height that the code sets with numbers are twips (15 per pixel) where a wrapper shadows them.</summary>
    Public Module VB6ControlBase
        Public Const TwipsPorPixel As Integer = 15

        Public Function PxDeTwips(ByVal twips As Double) As Integer
            Return CInt(Math.Round(twips / TwipsPorPixel))
        End Function

        Public Function TwipsDePx(ByVal px As Integer) As Integer
            Return px * TwipsPorPixel
        End Function

        ''' <summary>The form holding a control, menu item or VB6 component (Nothing while not placed yet).</summary>
        Public Function FormDe(ByVal obj As Object) As Form
            Dim c As IVB6Component = TryCast(obj, IVB6Component)
            If c IsNot Nothing AndAlso c.ParentForm IsNot Nothing Then Return c.ParentForm
            Dim it As ToolStripItem = TryCast(obj, ToolStripItem)
            Do While it IsNot Nothing
                If it.Owner Is Nothing Then Return Nothing
                Dim dd As ToolStripDropDown = TryCast(it.Owner, ToolStripDropDown)
                If dd IsNot Nothing AndAlso dd.OwnerItem IsNot Nothing Then
                    it = dd.OwnerItem
                Else
                    obj = it.Owner
                    it = Nothing
                End If
            Loop
            Dim ctl As Control = TryCast(obj, Control)
            If ctl Is Nothing Then Return Nothing
            Return ctl.FindForm()
        End Function

        ''' <summary>True while the control is on no form yet or its form is being built (ObjectIsInitializing):
        ''' the designer's settings raise no VB6 events, as in VB6.</summary>
        Public Function EmInicializacao(ByVal obj As Object) As Boolean
            Dim f As Form = FormDe(obj)
            If f Is Nothing Then Return True
            Dim vf As VB6Form = TryCast(f, VB6Form)
            Return vf IsNot Nothing AndAlso vf.ObjectIsInitializing
        End Function

        ''' <summary>KeyAscii of a WinForms key press.</summary>
        Public Function KeyAsciiDe(ByVal e As KeyPressEventArgs) As Short
            Return CShort(AscW(e.KeyChar))
        End Function

        ''' <summary>Applies the KeyAscii a VB6 handler left: 0 swallows the key, another value replaces it.</summary>
        Public Sub AplicaKeyAscii(ByVal e As KeyPressEventArgs, ByVal KeyAscii As Short)
            If KeyAscii = 0 Then
                e.Handled = True
            ElseIf KeyAscii <> AscW(e.KeyChar) Then
                e.KeyChar = ChrW(KeyAscii)
            End If
        End Sub
    End Module

End Namespace
