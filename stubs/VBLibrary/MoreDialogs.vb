' Stand-in for the migration runtime's VB6 CommonDialog, DriveListBox and DirListBox over WinForms dialogs and lists.
Imports System.ComponentModel
Imports System.IO

Namespace VBLibrary

    ''' <summary>VB6 CommonDialog: set the properties, then Action = 1 (open) or 2 (save) shows the dialog and fills
    ''' FileName/FileTitle; with CancelError, Cancel raises error 32755.</summary>
    Public Class VB6CommonDialog
        Inherits Component
        Implements IVB6Component

        ''' <summary>When set, answers instead of the dialog (tests): gets the dialog and the action, may set
        ''' FileName, returns True for OK.</summary>
        Public Shared Property DialogHook As Func(Of VB6CommonDialog, Integer, Boolean)

        Public Property Name As String
        Public Property Name6 As String Implements IVB6Component.Name6
        Public Property ParentForm As Form Implements IVB6Component.ParentForm
        Public Property ColorDialog As ColorDialog
        Public Property FontDialog As FontDialog
        Public Property OpenFileDialog As OpenFileDialog
        Public Property SaveFileDialog As SaveFileDialog
        Public Property PrintDialog As PrintDialog
        Public Property FontSize As Single = 8
        Public Property CancelError As Boolean
        Public Property DialogTitle As String = ""
        Public Property InitDir As String = ""
        Public Property Filter As String = ""
        Public Property FileName As String = ""
        Public Property FileTitle As String = ""

        Public Property Action As Short
            Get
                Return 0
            End Get
            Set(ByVal v As Short)
                Dim ok As Boolean
                If DialogHook IsNot Nothing Then
                    ok = DialogHook.Invoke(Me, v)
                ElseIf v = 1 OrElse v = 2 Then
                    Dim dlg As FileDialog = If(v = 1, CType(If(OpenFileDialog, New OpenFileDialog()), FileDialog), If(SaveFileDialog, New SaveFileDialog()))
                    dlg.Title = DialogTitle
                    dlg.Filter = Filter
                    dlg.FileName = FileName
                    If InitDir <> "" Then dlg.InitialDirectory = Caminho(InitDir)
                    ok = dlg.ShowDialog(ParentForm) = DialogResult.OK
                    If ok Then FileName = dlg.FileName
                Else
                    Err.Raise(5, "CommonDialog", "Invalid procedure call or argument")
                End If
                If ok Then
                    FileTitle = Path.GetFileName(Caminho(FileName))
                ElseIf CancelError Then
                    Err.Raise(32755, "CommonDialog", "Cancel was selected.")
                End If
            End Set
        End Property
    End Class

    ''' <summary>VB6 DriveListBox: the drives (on Linux the root "/"); Drive set picks the drive the text starts with.</summary>
    Public Class VB6DriveListBox
        Inherits ComboBox
        Implements ISupportInitialize

        Public Event Change()

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            If Path.DirectorySeparatorChar = "/"c Then
                Items.Add("/")
            Else
                For Each d As DriveInfo In DriveInfo.GetDrives()
                    Items.Add(d.Name)
                Next
            End If
            If Items.Count > 0 Then SelectedIndex = 0
        End Sub

        Public Property Drive As String
            Get
                Return CStr(SelectedItem)
            End Get
            Set(ByVal v As String)
                Dim i As Integer = -1
                For k As Integer = 0 To Items.Count - 1
                    If Caminho(v).StartsWith(CStr(Items(k)).TrimEnd("\"c), StringComparison.OrdinalIgnoreCase) Then i = k
                Next
                If i < 0 AndAlso Path.DirectorySeparatorChar = "/"c Then i = 0 ' a Windows drive letter: the only root here
                If i < 0 Then Err.Raise(68, "DriveListBox", "Device unavailable")
                SelectedIndex = i
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If FindForm() IsNot Nothing Then RaiseEvent Change()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>VB6 DirListBox: the folders from the root down to Path, then Path's subfolders. As in VB6, List(-1)
    ''' is Path itself, -2 its parent and so on, and 0, 1 … its subfolders; a double click opens a folder.</summary>
    Public Class VB6DirListBox
        Inherits ListBox
        Implements ISupportInitialize

        Public Event Change()

        Private mPath As String = ""
        Private ReadOnly Caminhos As New List(Of String)
        Private Acima As Integer ' rows for Path and the folders above it

        ''' <summary>A path written as on Windows (case ignored) is found as it is on disk; error 76 if it is not there.</summary>
        Public Property Path As String
            Get
                Return mPath
            End Get
            Set(ByVal v As String)
                Dim real As String = Caminho(v)
                If Not Directory.Exists(real) Then Err.Raise(76, "DirListBox", "Path not found")
                real = IO.Path.GetFullPath(real)
                If real.Length > IO.Path.GetPathRoot(real).Length Then real = real.TrimEnd(IO.Path.DirectorySeparatorChar)
                mPath = real
                Carrega()
                RaiseEvent Change()
            End Set
        End Property

        Private Sub Carrega()
            Caminhos.Clear()
            Items.Clear()
            Dim d As DirectoryInfo = New DirectoryInfo(mPath)
            While d IsNot Nothing
                Caminhos.Insert(0, d.FullName)
                d = d.Parent
            End While
            Acima = Caminhos.Count
            For i As Integer = 0 To Acima - 1
                Items.Add(New String(" "c, 2 * i) & If(i = 0, Caminhos(i), IO.Path.GetFileName(Caminhos(i))))
            Next
            Dim filhos As New List(Of String)
            Try
                filhos.AddRange(Directory.GetDirectories(mPath))
            Catch ex As UnauthorizedAccessException
            End Try
            filhos.Sort(StringComparer.OrdinalIgnoreCase)
            For Each f As String In filhos
                Caminhos.Add(f)
                Items.Add(New String(" "c, 2 * Acima) & IO.Path.GetFileName(f))
            Next
            SelectedIndex = Acima - 1
        End Sub

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                Dim r As Integer = Index + Acima
                If r < 0 OrElse r >= Caminhos.Count Then Return ""
                Return Caminhos(r)
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex - Acima
            End Get
            Set(ByVal v As Integer)
                SelectedIndex = v + Acima
            End Set
        End Property

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            If SelectedIndex >= 0 Then Path = Caminhos(SelectedIndex)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
