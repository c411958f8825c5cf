Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods

''' <summary>
''' Common dialog driven as in VB6: set the properties, then Action = 1 shows the Open dialog and
''' fills FileName/FileTitle. With CancelError, Cancel raises error 32755.
''' </summary>
Public Class ClsCommonDialog
    Public CancelError As Boolean
    Public DialogTitle As String = ""
    Public InitDir As String = ""
    Public Filter As String = ""
    Public FilterIndex As Integer = 1
    Public FileName As String = ""
    Public FileTitle As String = ""
    ''' <summary>Tests: when set, answers instead of the Open dialog (may set FileName; True for OK).</summary>
    Public Shared Escolha As Func(Of ClsCommonDialog, Boolean)

    Public Property Action() As Integer
        Get
            Return 0
        End Get
        Set(ByVal Value As Integer)
            If Value = 1 Then sAbre()
        End Set
    End Property

    Private Sub sAbre()
        If Escolha IsNot Nothing Then
            If Escolha(Me) Then
                FileTitle = System.IO.Path.GetFileName(FileName)
            ElseIf CancelError Then
                Err.Raise(32755, "ClsCommonDialog", "Cancelado pelo usuário.")
            End If
            Exit Sub
        End If
        Dim dlg As New System.Windows.Forms.OpenFileDialog
        dlg.Title = DialogTitle
        dlg.Filter = Filter
        dlg.FilterIndex = FilterIndex
        dlg.FileName = FileName
        If InitDir <> "" Then dlg.InitialDirectory = InitDir
        Dim bOK As Boolean = (dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK)
        If bOK Then
            FileName = dlg.FileName
            FileTitle = System.IO.Path.GetFileName(dlg.FileName)
        End If
        dlg.Dispose()
        If Not bOK And CancelError Then Err.Raise(32755, "ClsCommonDialog", "Cancelado pelo usuário.")
    End Sub
End Class
