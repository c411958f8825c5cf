' Stand-in for the migration runtime's VB6 Printer object over System.Drawing.Printing.
Imports System.Drawing.Printing

Namespace VBLibrary

    ''' <summary>VB6 Printer: PrintLine gathers lines, EndDoc sends them to the default printer in Font, page after page.
    ''' Fonts/FontCount list the installed font families.</summary>
    Public Class VB6Printer
        Private ReadOnly Linhas As New List(Of String)
        Private Familias As FontFamily()

        Public Property Font As Font = New Font(FontFamily.GenericMonospace, 10)

        Public Property FontSize As Single
            Get
                Return Font.Size
            End Get
            Set(ByVal v As Single)
                Font = New Font(Font.FontFamily, v, Font.Style)
            End Set
        End Property

        Public ReadOnly Property FontCount As Integer
            Get
                Return Instaladas().Length
            End Get
        End Property

        Public ReadOnly Property Fonts(ByVal Index As Integer) As String
            Get
                Return Instaladas()(Index).Name
            End Get
        End Property

        Private Function Instaladas() As FontFamily()
            ' Fonts and FontCount list the font families installed on the machine, read once and
            ' then cached, not the fonts the printer offers as VB6's Printer.Fonts does.
            If Familias Is Nothing Then Familias = New Text.InstalledFontCollection().Families
            Return Familias
        End Function

        Public Sub PrintLine(ByVal ParamArray Output() As Object)
            Dim texto As String = String.Join(vbTab, Array.ConvertAll(Output, Function(o) Convert.ToString(o)))
            Linhas.AddRange(texto.Replace(vbCrLf, vbLf).Split(ChrW(10)))
        End Sub

        Public Sub EndDoc()
            Dim pendentes As New Queue(Of String)(Linhas)
            Linhas.Clear()
            Using doc As New PrintDocument()
                AddHandler doc.PrintPage, Sub(s, e)
                                              Dim y As Single = e.MarginBounds.Top
                                              Dim altura As Single = Font.GetHeight(e.Graphics)
                                              While pendentes.Count > 0 AndAlso y + altura <= e.MarginBounds.Bottom
                                                  e.Graphics.DrawString(pendentes.Dequeue(), Font, Brushes.Black, e.MarginBounds.Left, y)
                                                  y += altura
                                              End While
                                              e.HasMorePages = pendentes.Count > 0
                                          End Sub
                doc.Print()
            End Using
        End Sub
    End Class

End Namespace

Partial Public Module VisualBasic6_Support
    Public ReadOnly Printer6 As New VBLibrary.VB6Printer
End Module
