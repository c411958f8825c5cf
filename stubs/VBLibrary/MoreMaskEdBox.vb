' Stand-in for the migration runtime's VB6 MaskEdBox (MSMask) over the WinForms MaskedTextBox.
Namespace VBLibrary

    ''' <summary>Text follows TextMaskFormat as the designers set it; ClipText is the text without literals or
    ''' prompts; FormattedText is the text as shown, with literals and prompts (through Format when set).</summary>
    Public Class VB6MaskEdBox
        Inherits MaskedTextBox

        ''' <summary>Raised when the text changes once the box is on a form (not while the designer builds it).</summary>
        Public Event Change()

        Private mClipMode As MSMask.ClipModeConstants = MSMask.ClipModeConstants.mskIncludeLiterals

        Public Sub New()
            Culture = Cultura
        End Sub

        ''' <summary>Whether copy and cut leave the literals out.</summary>
        Public Property ClipMode As MSMask.ClipModeConstants
            Get
                Return mClipMode
            End Get
            Set(ByVal v As MSMask.ClipModeConstants)
                mClipMode = v
                CutCopyMaskFormat = If(v = MSMask.ClipModeConstants.mskExcludeLiterals, MaskFormat.ExcludePromptAndLiterals, MaskFormat.IncludePromptAndLiterals)
            End Set
        End Property

        ''' <summary>When the mask is full, focus goes on to the next control.</summary>
        Public Property AutoTab As Boolean

        ''' <summary>VB6 Format style applied to FormattedText.</summary>
        Public Property Format As String = ""

        Private mFormatoTexto As MaskFormat = MaskFormat.IncludeLiterals

        ''' <summary>Kept here too: Mono's MaskedTextBox forgets it when Mask is emptied.</summary>
        Public Shadows Property TextMaskFormat As MaskFormat
            Get
                Return mFormatoTexto
            End Get
            Set(ByVal v As MaskFormat)
                mFormatoTexto = v
                MyBase.TextMaskFormat = v
            End Set
        End Property

        ''' <summary>The text as TextMaskFormat says (Mono's MaskedTextBox always gives prompts and literals).</summary>
        Public Shadows Property Text As String
            Get
                Dim p As System.ComponentModel.MaskedTextProvider = MaskedTextProvider
                If p Is Nothing OrElse Mask = "" Then Return MyBase.Text
                Dim s As String = p.ToString((mFormatoTexto And MaskFormat.IncludePrompt) <> 0, (mFormatoTexto And MaskFormat.IncludeLiterals) <> 0)
                Return If((mFormatoTexto And MaskFormat.IncludePrompt) <> 0, s, s.TrimEnd())
            End Get
            Set(ByVal v As String)
                MyBase.Text = v
            End Set
        End Property

        Public ReadOnly Property ClipText As String
            Get
                Dim p As System.ComponentModel.MaskedTextProvider = MaskedTextProvider
                If p Is Nothing OrElse Mask = "" Then Return Text
                Return p.ToString(False, False).TrimEnd()
            End Get
        End Property

        Public ReadOnly Property FormattedText As String
            Get
                Dim p As System.ComponentModel.MaskedTextProvider = MaskedTextProvider
                Dim s As String = If(p Is Nothing OrElse Mask = "", Text, p.ToString(True, True))
                If Format <> "" Then s = Format6(s, Format)
                Return s
            End Get
        End Property

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(ByVal v As Integer)
                SelectionStart = v
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(ByVal v As Integer)
                SelectionLength = v
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If FindForm() Is Nothing Then Exit Sub
            RaiseEvent Change()
            If AutoTab AndAlso Focused AndAlso Mask <> "" AndAlso MaskFull AndAlso Parent IsNot Nothing Then Parent.SelectNextControl(Me, True, True, True, True)
        End Sub

    End Class

End Namespace
