' Stand-in for the migration runtime's form functions and globals (Load6/Unload6, Forms6, Screen6, App6) and the VBRUN constants.
Namespace VBLibrary

    Partial Public Module VB6Methods
        ''' <summary>VB6 Load: raises the form's Load without showing it. The MDI form is the program's main window:
        ''' when no message loop runs yet, it is shown and the loop runs until it is closed.</summary>
        Public Sub Load6(ByVal Form As Object)
            Dim f As VB6Form = CType(Form, VB6Form)
            f.Carrega6()
            If TypeOf f Is VB6MdiForm AndAlso f.IsLoaded6 AndAlso Not Application.MessageLoop Then Application.Run(f)
        End Sub

        ''' <summary>VB6 Unload: QueryUnload, Unload, then the form is closed and disposed (nothing when cancelled).</summary>
        Public Sub Unload6(ByVal Form As Object)
            Dim f As VB6Form = TryCast(Form, VB6Form)
            If f IsNot Nothing Then
                f.Descarrega6(VB6Form.vbFormCode)
            ElseIf TypeOf Form Is Form Then
                CType(Form, Form).Close()
            End If
        End Sub
    End Module


    ''' <summary>VB6 Screen: size in twips and the application-wide mouse pointer.</summary>
    Public Class VB6Screen
        Private mMousePointer As VBRUN.MousePointerConstants

        Public ReadOnly Property Width As Integer
            Get
                Return TwipsDePx(Screen.PrimaryScreen.Bounds.Width)
            End Get
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return TwipsDePx(Screen.PrimaryScreen.Bounds.Height)
            End Get
        End Property

        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return mMousePointer
            End Get
            Set(ByVal value As VBRUN.MousePointerConstants)
                mMousePointer = value
                Application.UseWaitCursor = (value = VBRUN.MousePointerConstants.vbHourglass)
                Cursor.Current = VB6Form.CursorDe(value)
            End Set
        End Property
    End Class

    ''' <summary>VB6 App: version of the program, help file, and whether another copy is running.</summary>
    Public Class VB6App
        Public Property HelpFile As String = ""

        Private ReadOnly Property Versao As Version
            Get
                Dim a As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
                Return a.GetName().Version
            End Get
        End Property

        Public ReadOnly Property Major As Integer
            Get
                Return Versao.Major
            End Get
        End Property

        Public ReadOnly Property Minor As Integer
            Get
                Return Versao.Minor
            End Get
        End Property

        Public ReadOnly Property PrevInstance As Boolean
            Get
                Dim eu As Process = Process.GetCurrentProcess()
                Dim exe As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
                If exe Is Nothing Then Return False
                Dim nome As String = IO.Path.GetFileName(exe.Location)
                For Each p As Process In Process.GetProcesses()
                    If p.Id = eu.Id Then Continue For
                    Try
                        ' under Mono the program runs as "mono AdmBen.exe": compare the command line too
                        If p.ProcessName = eu.ProcessName AndAlso (p.ProcessName <> "mono" OrElse IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(nome)) Then Return True
                    Catch ex As Exception
                    End Try
                Next
                Return False
            End Get
        End Property
    End Class

    ''' <summary>The VB6 runtime's constants (VBRUN); the ones the code writes bare are module constants too.</summary>
    Public Module VBRUN
        Public Enum MousePointerConstants
            vbDefault = 0
            vbArrow = 1
            vbHourglass = 11
        End Enum
        Public Enum FormShowConstants
            vbModeless = 0
            vbModal = 1
        End Enum
        Public Enum FormBorderStyleConstants
            vbBSNone = 0
            vbFixedSingle = 1
            FixedSingle = 1
            vbSizable = 2
            vbFixedDouble = 3
            vbFixedToolWindow = 4
            vbSizableToolWindow = 5
        End Enum
        Public Enum AlignConstants
            vbAlignNone = 0
            vbAlignTop = 1
            vbAlignBottom = 2
        End Enum
        Public Enum ButtonConstants
            vbButtonStandard = 0
            vbButtonGraphical = 1
        End Enum
        Public Enum CheckBoxConstants
            vbUnchecked = 0
            vbChecked = 1
            vbGrayed = 2
        End Enum
        Public Enum ComboBoxConstants
            vbComboDropdown = 0
            vbComboSimple = 1
            vbComboDropdownList = 2
        End Enum
        Public Enum ScaleModeConstants
            vbUser = 0
            vbTwips = 1
            vbPixels = 3
        End Enum
        Public Enum ScrollBarConstants
            vbSBNone = 0
            vbHorizontal = 1
            vbVertical = 2
            vbBoth = 3
        End Enum
        Public Const vbDefault As MousePointerConstants = MousePointerConstants.vbDefault
        Public Const vbHourglass As MousePointerConstants = MousePointerConstants.vbHourglass
        Public Const vbModeless As FormShowConstants = FormShowConstants.vbModeless
        Public Const vbModal As FormShowConstants = FormShowConstants.vbModal
    End Module

    Public Enum VB6BackStyleConstants
        vbTransparent = 0
        Transparent = 0
        sbclTransparent = 0
        VB6Transparent = 0
        vbOpaque = 1
    End Enum

    Public Enum VB6BorderStyleConstants
        vbBSNone = 0
        vbFixedSingle = 1
        FixedSingle = 1
        VB6FixedSingle = 1
        sbclFixedSingle = 1
        vb6Sunken3D = 2
    End Enum

    Public Enum VB6AppearanceConstants
        vbFlat = 0
        Flat = 0
        vbAppearFlat = 0
        vb3D = 1
    End Enum

End Namespace

''' <summary>The VB6 globals; in the global namespace, as the code names it without imports.</summary>
Partial Public Module VisualBasic6_Support
    Friend ReadOnly FormsCarregados As New List(Of VBLibrary.VB6Form)

    ''' <summary>Called first thing in Sub Main. The thread takes the pt-BR culture the code was written for
    ''' (CStr, CDbl, IsNumeric … then agree with Format6).</summary>
    Public Sub EnsureVB6LibraryInitialization()
        Globalization.CultureInfo.DefaultThreadCurrentCulture = VBLibrary.VB6Methods.Cultura
        Threading.Thread.CurrentThread.CurrentCulture = VBLibrary.VB6Methods.Cultura
        Try
            Application.SetCompatibleTextRenderingDefault(False)
        Catch ex As InvalidOperationException
            ' a window exists already: the default stays as it is
        End Try
    End Sub

    ''' <summary>VB6 Forms: the loaded forms, in load order.</summary>
    Public ReadOnly Property Forms6 As List(Of VBLibrary.VB6Form)
        Get
            FormsCarregados.RemoveAll(Function(f) f.IsDisposed)
            Return New List(Of VBLibrary.VB6Form)(FormsCarregados)
        End Get
    End Property

    Public ReadOnly Screen6 As New VBLibrary.VB6Screen
    Public ReadOnly App6 As New VBLibrary.VB6App
End Module
