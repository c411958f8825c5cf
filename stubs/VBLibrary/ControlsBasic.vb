' Stand-in for the migration runtime's simple VB6 controls (Label, CommandButton, OptionButton, CheckBox, TextBox, Frame, PictureBox, Line, Timer) over WinForms.
Imports System.ComponentModel

Namespace VBLibrary

    Public Class VB6Label
        Inherits Label

        Private mBackStyle As VB6BackStyleConstants = VB6BackStyleConstants.vbOpaque
        Private mFundo As Color = Color.Empty
        Private mBorda As VB6BorderStyleConstants
        Private mAparencia As VB6AppearanceConstants = VB6AppearanceConstants.vb3D

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ''' <summary>Transparent lets the container show through.</summary>
        Public Property BackStyle As VB6BackStyleConstants
            Get
                Return mBackStyle
            End Get
            Set(ByVal value As VB6BackStyleConstants)
                If value = mBackStyle Then Return
                If value = VB6BackStyleConstants.vbTransparent Then
                    mFundo = BackColor
                    mBackStyle = value
                    MyBase.BackColor = Color.Transparent
                Else
                    mBackStyle = value
                    MyBase.BackColor = mFundo
                End If
            End Set
        End Property

        Public Overrides Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(ByVal value As Color)
                mFundo = value
                If mBackStyle <> VB6BackStyleConstants.vbTransparent Then MyBase.BackColor = value
            End Set
        End Property

        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return mBorda
            End Get
            Set(ByVal value As VB6BorderStyleConstants)
                mBorda = value
                AplicaBorda()
            End Set
        End Property

        Public Property Appearance As VB6AppearanceConstants
            Get
                Return mAparencia
            End Get
            Set(ByVal value As VB6AppearanceConstants)
                mAparencia = value
                AplicaBorda()
            End Set
        End Property

        Private Sub AplicaBorda()
            If mBorda = VB6BorderStyleConstants.vbBSNone Then
                MyBase.BorderStyle = Windows.Forms.BorderStyle.None
            ElseIf mAparencia = VB6AppearanceConstants.vbFlat Then
                MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            Else
                MyBase.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
            End If
        End Sub

        ''' <summary>Width in twips; an AutoSize label measures its caption at once.</summary>
        Public Shadows Property Width As Integer
            Get
                Return TwipsDePx(If(AutoSize, PreferredWidth, MyBase.Width))
            End Get
            Set(ByVal value As Integer)
                MyBase.Width = PxDeTwips(value)
            End Set
        End Property
    End Class

    Public Class VB6CommandButton
        Inherits Button

        Private mPicture As Image
        Private mDisabledPicture As Image

        Public Property HelpContextID As Integer
        ''' <summary>
        ''' Style is only stored in this stub, and MostraFigura shows Picture whatever its value. In
        ''' VB6, a CommandButton shows Picture and DisabledPicture only when Style is
        ''' vbButtonGraphical.
        ''' </summary>
        Public Property Style As VBRUN.ButtonConstants

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property Picture As Image
            Get
                Return mPicture
            End Get
            Set(ByVal value As Image)
                mPicture = value
                MostraFigura()
            End Set
        End Property

        Public Property DisabledPicture As Image
            Get
                Return mDisabledPicture
            End Get
            Set(ByVal value As Image)
                mDisabledPicture = value
                MostraFigura()
            End Set
        End Property

        Private Sub MostraFigura()
            Image = If(Not Enabled AndAlso mDisabledPicture IsNot Nothing, mDisabledPicture, mPicture)
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            MyBase.OnEnabledChanged(e)
            MostraFigura()
        End Sub

        Public Sub SetFocus()
            Focus()
        End Sub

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

        ''' <summary>VB6 Move (twips): only the arguments given change.</summary>
        Public Sub Move(ByVal Left As Single, Optional ByVal Top As Object = Nothing, Optional ByVal Width As Object = Nothing, Optional ByVal Height As Object = Nothing)
            MyBase.Left = PxDeTwips(Left)
            If Top IsNot Nothing Then MyBase.Top = PxDeTwips(CDbl(Top))
            If Width IsNot Nothing Then MyBase.Width = PxDeTwips(CDbl(Width))
            If Height IsNot Nothing Then MyBase.Height = PxDeTwips(CDbl(Height))
        End Sub
    End Class

    ''' <summary>Click is raised whenever the option becomes selected, by the user or by code, and when code sets
    ''' Value to True on the selected option (VB6).</summary>
    Public Class VB6OptionButton
        Inherits RadioButton

        Public Shadows Event Click()

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Checked Then
                    If Not EmInicializacao(Me) Then RaiseEvent Click()
                Else
                    Checked = value
                End If
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Checked AndAlso Not EmInicializacao(Me) Then RaiseEvent Click()
        End Sub

        Public Sub SetFocus()
            Focus()
        End Sub
    End Class

    ''' <summary>Value is vbUnchecked/vbChecked/vbGrayed; Click is raised whenever it changes (VB6).</summary>
    Public Class VB6CheckBox
        Inherits CheckBox

        Public Shadows Event Click()

        Public Property Value As VBRUN.CheckBoxConstants
            Get
                Return CType(CheckState, VBRUN.CheckBoxConstants)
            End Get
            Set(ByVal value As VBRUN.CheckBoxConstants)
                CheckState = CType(value, CheckState)
            End Set
        End Property

        Protected Overrides Sub OnCheckStateChanged(ByVal e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            If Not EmInicializacao(Me) Then RaiseEvent Click()
        End Sub
    End Class

    ''' <summary>Change on every text change once on a form; KeyPress(ByRef KeyAscii) before the key is taken.</summary>
    Public Class VB6TextBox
        Inherits TextBox

        Public Event Change()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)

        Public Property HelpContextID As Integer

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not EmInicializacao(Me) Then RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Dim k As Short = KeyAsciiDe(e)
            RaiseEvent KeyPress(k)
            AplicaKeyAscii(e, k)
            MyBase.OnKeyPress(e)
        End Sub

        Public Sub SetFocus()
            Focus()
        End Sub

        Public Shadows Property ScrollBars As VBRUN.ScrollBarConstants
            Get
                Return CType(MyBase.ScrollBars, VBRUN.ScrollBarConstants)
            End Get
            Set(ByVal value As VBRUN.ScrollBarConstants)
                MyBase.ScrollBars = CType(value, Windows.Forms.ScrollBars)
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
    End Class

    Public Class VB6Frame
        Inherits GroupBox

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ''' <summary>0 brings the frame to the front, 1 sends it to the back.</summary>
        Public Sub ZOrder(Optional ByVal Position As Integer = 0)
            If Position = 0 Then BringToFront() Else SendToBack()
        End Sub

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

        Public Shadows Property Height As Integer
            Get
                Return TwipsDePx(MyBase.Height)
            End Get
            Set(ByVal value As Integer)
                MyBase.Height = PxDeTwips(value)
            End Set
        End Property
    End Class

    ''' <summary>A VB6 PictureBox: holds controls and a picture; ScaleMode vbUser keeps the scale the code sets.</summary>
    Public Class VB6PictureBox
        Inherits PictureBox

        Private mBorda As VB6BorderStyleConstants
        Private mAparencia As VB6AppearanceConstants = VB6AppearanceConstants.vb3D
        Private mScaleHeight As Single = -1, mScaleWidth As Single = -1

        Public Property ScaleMode As VBRUN.ScaleModeConstants = VBRUN.ScaleModeConstants.vbTwips

        ''' <summary>The designers keep a VB6 picture in BackgroundImage: it is the Picture until one is set.</summary>
        Public Property Picture As Image
            Get
                Return If(Image, BackgroundImage)
            End Get
            Set(ByVal value As Image)
                Image = value
            End Set
        End Property

        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return mBorda
            End Get
            Set(ByVal value As VB6BorderStyleConstants)
                mBorda = value
                AplicaBorda()
            End Set
        End Property

        Public Property Appearance As VB6AppearanceConstants
            Get
                Return mAparencia
            End Get
            Set(ByVal value As VB6AppearanceConstants)
                mAparencia = value
                AplicaBorda()
            End Set
        End Property

        Private Sub AplicaBorda()
            If mBorda = VB6BorderStyleConstants.vbBSNone Then
                MyBase.BorderStyle = Windows.Forms.BorderStyle.None
            ElseIf mAparencia = VB6AppearanceConstants.vbFlat AndAlso mBorda = VB6BorderStyleConstants.vbFixedSingle Then
                MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            Else
                MyBase.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
            End If
        End Sub

        Public Property ScaleHeight As Single
            Get
                Return If(ScaleMode = VBRUN.ScaleModeConstants.vbUser AndAlso mScaleHeight >= 0, mScaleHeight, Escala(ClientSize.Height))
            End Get
            Set(ByVal value As Single)
                mScaleHeight = value
                ScaleMode = VBRUN.ScaleModeConstants.vbUser
            End Set
        End Property

        Public Property ScaleWidth As Single
            Get
                Return If(ScaleMode = VBRUN.ScaleModeConstants.vbUser AndAlso mScaleWidth >= 0, mScaleWidth, Escala(ClientSize.Width))
            End Get
            Set(ByVal value As Single)
                mScaleWidth = value
                ScaleMode = VBRUN.ScaleModeConstants.vbUser
            End Set
        End Property

        ''' <summary>
        ''' This stub reads every ScaleMode except vbPixels as twips. In VB6, modes such as
        ''' vbPoints, vbInches or vbCentimeters give ScaleWidth and ScaleHeight in their own units.
        ''' </summary>
        Private Function Escala(ByVal px As Integer) As Single
            Return If(ScaleMode = VBRUN.ScaleModeConstants.vbPixels, px, TwipsDePx(px))
        End Function
    End Class

    ''' <summary>A VB6 Line: drawn on its Container from (X1,Y1) to (X2,Y2), in twips.</summary>
    Public Class VB6Line
        Inherits Component
        Implements IVB6Component, ISupportInitialize

        Private mContainer As Control
        Private mX1, mX2, mY1, mY2 As Single

        Public Property Name As String
        Public Property Name6 As String Implements IVB6Component.Name6
        Public Property ParentForm As Form Implements IVB6Component.ParentForm
        Public Property BorderWidth As Short = 1

        Public Property Container As Control
            Get
                Return mContainer
            End Get
            Set(ByVal value As Control)
                If mContainer IsNot Nothing Then RemoveHandler mContainer.Paint, AddressOf Desenha
                mContainer = value
                If mContainer IsNot Nothing Then AddHandler mContainer.Paint, AddressOf Desenha
                Redesenha()
            End Set
        End Property

        Public Property X1 As Single
            Get
                Return mX1
            End Get
            Set(ByVal value As Single)
                mX1 = value : Redesenha()
            End Set
        End Property

        Public Property X2 As Single
            Get
                Return mX2
            End Get
            Set(ByVal value As Single)
                mX2 = value : Redesenha()
            End Set
        End Property

        Public Property Y1 As Single
            Get
                Return mY1
            End Get
            Set(ByVal value As Single)
                mY1 = value : Redesenha()
            End Set
        End Property

        Public Property Y2 As Single
            Get
                Return mY2
            End Get
            Set(ByVal value As Single)
                mY2 = value : Redesenha()
            End Set
        End Property

        Private Sub Redesenha()
            If mContainer IsNot Nothing Then mContainer.Invalidate()
        End Sub

        ''' <summary>
        ''' This stub always reads the ends as twips and always draws in the window-text colour. In
        ''' VB6, a Line's coordinates follow its container's ScaleMode, and the Line is drawn in its
        ''' BorderColor.
        ''' </summary>
        Private Sub Desenha(ByVal sender As Object, ByVal e As PaintEventArgs)
            Using p As New Pen(SystemColors.WindowText, Math.Max(1, CInt(BorderWidth)))
                e.Graphics.DrawLine(p, PxDeTwips(mX1), PxDeTwips(mY1), PxDeTwips(mX2), PxDeTwips(mY2))
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A VB6 Timer: raises Timer every Interval milliseconds while Enabled.</summary>
    Public Class VB6Timer
        Inherits System.Windows.Forms.Timer
        Implements IVB6Component

        Public Shadows Event Timer()

        Public Property Name6 As String Implements IVB6Component.Name6
        Public Property ParentForm As Form Implements IVB6Component.ParentForm

        ''' <summary>
        ''' Interval keeps the WinForms Timer rule in this stub, so setting it to 0 throws. In VB6,
        ''' an Interval of 0 turns the timer off.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub OnTick(ByVal e As EventArgs)
            MyBase.OnTick(e)
            RaiseEvent Timer()
        End Sub
    End Class

    ''' <summary>A VB6 ImageList over the WinForms ImageList the designer pairs it with.</summary>
    Public Class VB6ImageList
        Inherits Component
        Implements IVB6Component, ISupportInitialize

        Public Property Name As String
        Public Property Name6 As String Implements IVB6Component.Name6
        Public Property ParentForm As Form Implements IVB6Component.ParentForm
        Public Property ImageList As ImageList
        Public Property MaskColor As Color

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
