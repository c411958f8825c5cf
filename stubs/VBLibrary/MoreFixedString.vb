' Stand-in for the migration runtime's VB6 fixed-length string (Dim s As String * N).
Namespace VBLibrary

    Public Class VB6FixedString
        Private ReadOnly Tamanho As Integer
        Private Texto As String

        Public Sub New(ByVal Length As Integer)
            Tamanho = Length
            Texto = New String(" "c, Length)
        End Sub

        ''' <summary>Always Length characters: a shorter value is padded with spaces, a longer one is cut.</summary>
        Public Property Value As String
            Get
                Return Texto
            End Get
            Set(ByVal v As String)
                If v Is Nothing Then v = ""
                Texto = If(v.Length >= Tamanho, v.Substring(0, Tamanho), v.PadRight(Tamanho))
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Texto
        End Function
    End Class

End Namespace
