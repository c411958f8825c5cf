' Stand-in for the VB6 migration runtime's helper modules (VB6Methods, VB6ArrayMethods, VB6FileMethods, VB6VariantMethods, VB6Support, VB6SpecialMethods).
Imports System.Globalization
Imports System.IO
Imports System.Runtime.CompilerServices

Namespace VBLibrary

    Partial Public Module VB6Methods

        ''' <summary>Culture of the VB6 run time functions: the code was written for a pt-BR Windows.</summary>
        Friend ReadOnly Cultura As CultureInfo = CultureInfo.GetCultureInfo("pt-BR")

        ''' <summary>When set, MsgBox6 asks it for the answer instead of showing a window (tests answer this way).
        ''' Arguments: prompt, buttons/icon style, title.</summary>
        Public Property MsgBoxHook As Func(Of String, MsgBoxStyle, String, MsgBoxResult)

        Public Function MsgBox6(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult
            Dim texto As String = Convert.ToString(Prompt, Cultura)
            Dim titulo As String = Convert.ToString(Title, Cultura)
            If String.IsNullOrEmpty(titulo) Then titulo = Reflection.Assembly.GetEntryAssembly()?.GetName().Name
            If MsgBoxHook IsNot Nothing Then Return MsgBoxHook.Invoke(texto, Buttons, titulo)
            Dim padrao As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
            If (Buttons And MsgBoxStyle.DefaultButton2) <> 0 Then padrao = MessageBoxDefaultButton.Button2
            If (Buttons And MsgBoxStyle.DefaultButton3) <> 0 Then padrao = MessageBoxDefaultButton.Button3
            ' Only the button bits (And 7) and the icon bits (And &H70) reach MessageBox.Show, so
            ' MsgBoxStyle flags such as SystemModal, MsgBoxHelp, MsgBoxRight and MsgBoxRtlReading
            ' have no effect here, unlike VB6 MsgBox.
            Dim r As DialogResult = MessageBox.Show(Form.ActiveForm, texto, titulo, CType(Buttons And 7, MessageBoxButtons), CType(Buttons And &H70, MessageBoxIcon), padrao)
            Return CType(CInt(r), MsgBoxResult) ' DialogResult and MsgBoxResult share the VB6 numbers
        End Function

        ''' <summary>VB6 Format: number, date and @ (character) styles, with the pt-BR culture.</summary>
        Public Function Format6(ByVal Expression As Object, Optional ByVal Style As String = "", Optional ByVal DayOfWeek As Integer = 0, Optional ByVal WeekOfYear As Integer = 0) As String
            ' DayOfWeek and WeekOfYear are never read here, unlike VB6 Format, which uses them for
            ' week-based styles.
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return ""
            If TypeOf Expression Is Boolean Then Expression = CInt(Expression)
            If String.IsNullOrEmpty(Style) Then
                If TypeOf Expression Is Date Then Return DataGeral(CDate(Expression))
                Return Convert.ToString(Expression, Cultura)
            End If
            ' Named styles such as "Fixed", "Standard" or "Currency" are not recognized here,
            ' unlike VB6 Format: TipoEstilo finds the "d" of "Fixed" or the "n" of "Currency" and
            ' sends them down the date branch.
            Select Case TipoEstilo(Style)
                Case "@"c
                    Return FormataTexto(Convert.ToString(Expression, Cultura), Style)
                Case "d"c
                    Dim d As Date
                    If ComoData(Expression, d) Then Return FormataData(d, Style)
                    Return Convert.ToString(Expression, Cultura)
                Case Else
                    Dim n As IFormattable = ComoNumero(Expression)
                    If n Is Nothing Then Return Convert.ToString(Expression, Cultura)
                    Return n.ToString(Style, Cultura)
            End Select
        End Function

        ''' <summary>"@" for a character style, "d" for a date style, "0" for a number style.</summary>
        Private Function TipoEstilo(ByVal fmt As String) As Char
            Dim data As Boolean = False
            Dim i As Integer = 0
            While i < fmt.Length
                Dim c As Char = Char.ToLowerInvariant(fmt(i))
                If c = "\"c Then
                    i += 1
                ElseIf c = """"c Then
                    i = fmt.IndexOf(""""c, i + 1) : If i < 0 Then Exit While
                ElseIf c = "@"c OrElse c = "&"c Then
                    Return "@"c
                ElseIf c = "0"c OrElse c = "#"c Then
                    Return "0"c
                ElseIf "dmyhnsw".IndexOf(c) >= 0 Then
                    data = True
                End If
                i += 1
            End While
            Return If(data, "d"c, "0"c)
        End Function

        Private Function ComoNumero(ByVal v As Object) As IFormattable
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            If TypeOf v Is String Then
                Dim s As String = CStr(v).Trim()
                Dim dec As Decimal, dbl As Double
                If Decimal.TryParse(s, NumberStyles.Any, Cultura, dec) Then Return dec
                If Double.TryParse(s, NumberStyles.Any, Cultura, dbl) Then Return dbl
                Return Nothing
            End If
            Return TryCast(v, IFormattable)
        End Function

        Friend Function ComoData(ByVal v As Object, ByRef d As Date) As Boolean
            If TypeOf v Is Date Then d = CDate(v) : Return True
            If TypeOf v Is String Then
                If Date.TryParse(CStr(v), Cultura, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            End If
            Dim n As IFormattable = ComoNumero(v)
            If n Is Nothing Then Return False
            Try
                d = Date.FromOADate(Convert.ToDouble(n, Cultura))
                Return True
            Catch ex As ArgumentException
                Return False
            End Try
        End Function

        Private Function DataGeral(ByVal d As Date) As String
            If d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("d", Cultura)
            If d.Date = New Date(1899, 12, 30) Then Return d.ToString("T", Cultura)
            Return d.ToString("d", Cultura) & " " & d.ToString("T", Cultura)
        End Function

        Private Function FormataData(ByVal d As Date, ByVal fmt As String) As String
            Dim sb As New System.Text.StringBuilder()
            Dim dtf As DateTimeFormatInfo = Cultura.DateTimeFormat
            Dim aposHora As Boolean = False ' an "m" right after "h" means minutes
            Dim i As Integer = 0
            While i < fmt.Length
                Dim c As Char = fmt(i)
                Dim lc As Char = Char.ToLowerInvariant(c)
                If c = "\"c AndAlso i + 1 < fmt.Length Then
                    sb.Append(fmt(i + 1)) : i += 2 : Continue While
                ElseIf c = """"c Then
                    Dim f As Integer = fmt.IndexOf(""""c, i + 1) : If f < 0 Then f = fmt.Length
                    sb.Append(fmt, i + 1, f - i - 1) : i = f + 1 : Continue While
                ElseIf "dmyhns".IndexOf(lc) >= 0 Then
                    Dim n As Integer = 1
                    While i + n < fmt.Length AndAlso Char.ToLowerInvariant(fmt(i + n)) = lc
                        n += 1
                    End While
                    Select Case lc
                        Case "d"c
                            sb.Append(If(n = 1, d.Day.ToString(), If(n = 2, d.Day.ToString("00"), If(n = 3, dtf.GetAbbreviatedDayName(d.DayOfWeek), dtf.GetDayName(d.DayOfWeek)))))
                        Case "m"c
                            If aposHora AndAlso n <= 2 Then
                                sb.Append(d.Minute.ToString(If(n = 1, "0", "00")))
                            Else
                                sb.Append(If(n = 1, d.Month.ToString(), If(n = 2, d.Month.ToString("00"), If(n = 3, dtf.GetAbbreviatedMonthName(d.Month), dtf.GetMonthName(d.Month)))))
                            End If
                        Case "y"c
                            sb.Append(If(n = 1, d.DayOfYear.ToString(), If(n = 2, (d.Year Mod 100).ToString("00"), d.Year.ToString("0000"))))
                        Case "h"c
                            sb.Append(d.Hour.ToString(If(n = 1, "0", "00")))
                        Case "n"c
                            sb.Append(d.Minute.ToString(If(n = 1, "0", "00")))
                        Case "s"c
                            sb.Append(d.Second.ToString(If(n = 1, "0", "00")))
                    End Select
                    aposHora = (lc = "h"c)
                    i += n : Continue While
                ElseIf c = "/"c Then
                    sb.Append(dtf.DateSeparator)
                ElseIf c = ":"c Then
                    sb.Append(dtf.TimeSeparator)
                Else
                    sb.Append(c)
                End If
                i += 1
            End While
            Return sb.ToString()
        End Function

        ''' <summary>"@" (character or space) and "&amp;" (character or nothing) placeholders, filled from the right unless
        ''' the style holds "!"; "&lt;" and "&gt;" force lower and upper case.</summary>
        Private Function FormataTexto(ByVal s As String, ByVal fmt As String) As String
            If fmt.Contains(">") Then s = s.ToUpper(Cultura) Else If fmt.Contains("<") Then s = s.ToLower(Cultura)
            Dim daEsquerda As Boolean = fmt.Contains("!")
            Dim n As Integer = 0
            For i As Integer = 0 To fmt.Length - 1
                If fmt(i) = "\"c Then
                    i += 1
                ElseIf fmt(i) = "@"c OrElse fmt(i) = "&"c Then
                    n += 1
                End If
            Next
            Dim antes As String = "", depois As String = ""
            If s.Length > n Then
                If daEsquerda Then depois = s.Substring(n) : s = s.Substring(0, n) Else antes = s.Substring(0, s.Length - n) : s = s.Substring(s.Length - n)
            End If
            Dim vazios As Integer = n - s.Length ' placeholders with no character
            Dim sb As New System.Text.StringBuilder(antes)
            Dim k As Integer = 0, j As Integer = 0
            For i As Integer = 0 To fmt.Length - 1
                Dim c As Char = fmt(i)
                If c = "\"c Then
                    If i + 1 < fmt.Length Then sb.Append(fmt(i + 1))
                    i += 1
                ElseIf c = "@"c OrElse c = "&"c Then
                    Dim livre As Boolean = If(daEsquerda, k >= s.Length, k < vazios)
                    If livre Then
                        If c = "@"c Then sb.Append(" "c)
                    Else
                        sb.Append(s(j)) : j += 1
                    End If
                    k += 1
                ElseIf c <> "!"c AndAlso c <> "<"c AndAlso c <> ">"c Then
                    sb.Append(c)
                End If
            Next
            Return sb.Append(depois).ToString()
        End Function

        Public Function Len6(ByVal Expression As Object) As Integer
            ' A null gives 0 here, unlike VB6, where Len(Null) returns Null.
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return 0
            Return Convert.ToString(Expression, Cultura).Length
        End Function

        Public Function IsNumeric6(ByVal Expression As Object) As Boolean
            If Expression Is Nothing Then Return True ' VB6: IsNumeric(Empty)
            If IsDBNull(Expression) OrElse TypeOf Expression Is Date Then Return False
            If TypeOf Expression Is String OrElse TypeOf Expression Is Char Then
                Dim d As Double
                Return Double.TryParse(CStr(Expression), NumberStyles.Any, Cultura, d)
            End If
            Return TypeOf Expression Is IConvertible
        End Function

        Public Function IsDate6(ByVal Expression As Object) As Boolean
            If TypeOf Expression Is Date Then Return True
            Dim d As Date
            Return TypeOf Expression Is String AndAlso Date.TryParse(CStr(Expression), Cultura, DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        Public Function String6(ByVal Number As Integer, ByVal Character As Object) As String
            Dim c As Char = If(TypeOf Character Is String, CStr(Character)(0), ChrW(CInt(Character)))
            Return New String(c, Number)
        End Function

        Public Function DoEvents6() As Integer
            Application.DoEvents()
            Return Application.OpenForms.Count
        End Function

        ''' <summary>VB6 LoadPicture: with no file name it gives no picture (clears).</summary>
        Public Function LoadPicture6(Optional ByVal FileName As Object = Nothing, Optional ByVal Size As Object = Nothing, Optional ByVal ColorDepth As Object = Nothing, Optional ByVal X As Object = Nothing, Optional ByVal Y As Object = Nothing) As Image
            ' Size, ColorDepth, X and Y are ignored, so an icon or cursor file loads at its
            ' default size, unlike VB6 LoadPicture, which uses them to pick the image.
            If FileName Is Nothing OrElse CStr(FileName) = "" Then Return Nothing
            Return Image.FromFile(Caminho(CStr(FileName)))
        End Function

        ''' <summary>VB6 Split: an empty string gives an empty array (UBound -1).</summary>
        Public Function Split6(ByVal Expression As String, Optional ByVal Delimiter As String = " ", Optional ByVal Limit As Integer = -1, Optional ByVal Compare As CompareMethod = CompareMethod.Binary) As String()
            If String.IsNullOrEmpty(Expression) Then Return New String() {}
            Return Strings.Split(Expression, Delimiter, Limit, Compare)
        End Function

        Public Function Dir6(Optional ByVal PathName As String = Nothing, Optional ByVal Attributes As FileAttribute = FileAttribute.Normal) As String
            If PathName Is Nothing Then Return FileSystem.Dir()
            Return FileSystem.Dir(Caminho(PathName), Attributes)
        End Function

        ''' <summary>VB6 Round: half to even.</summary>
        Public Function Round6(ByVal Number As Object, Optional ByVal NumDigitsAfterDecimal As Integer = 0) As Double
            Return Math.Round(CDbl(Number), NumDigitsAfterDecimal, MidpointRounding.ToEven)
        End Function

        ''' <summary>A path written as on Windows (with "\", case ignored), as it is on this system: each part that
        ''' is not there as written is looked up ignoring case.</summary>
        Friend Function Caminho(ByVal s As String) As String
            If String.IsNullOrEmpty(s) OrElse Path.DirectorySeparatorChar = "\"c Then Return s
            s = s.Replace("\"c, "/"c)
            If Not s.StartsWith("/") OrElse File.Exists(s) OrElse Directory.Exists(s) Then Return s
            Dim atual As String = "/"
            For Each parte As String In s.Split("/"c)
                If parte = "" Then Continue For
                Dim achado As String = parte
                If Directory.Exists(atual) AndAlso Not File.Exists(Path.Combine(atual, parte)) AndAlso Not Directory.Exists(Path.Combine(atual, parte)) Then
                    Try
                        For Each e As String In Directory.EnumerateFileSystemEntries(atual)
                            If String.Equals(Path.GetFileName(e), parte, StringComparison.OrdinalIgnoreCase) Then achado = Path.GetFileName(e) : Exit For
                        Next
                    Catch ex As UnauthorizedAccessException
                    End Try
                End If
                atual = Path.Combine(atual, achado)
            Next
            Return If(s.EndsWith("/"), atual & "/", atual)
        End Function

    End Module

    Public Module VB6ArrayMethods

        Public Function UBound6(ByVal Array As Object, Optional ByVal Rank As Integer = 1) As Integer
            Return Information.UBound(CType(Array, System.Array), Rank)
        End Function

        ''' <summary>VB6 Erase of dynamic arrays: each one given becomes Nothing.</summary>
        Public Sub Erase6(ByRef a0 As Object, Optional ByRef a1 As Object = Nothing, Optional ByRef a2 As Object = Nothing, Optional ByRef a3 As Object = Nothing, Optional ByRef a4 As Object = Nothing, Optional ByRef a5 As Object = Nothing, Optional ByRef a6 As Object = Nothing, Optional ByRef a7 As Object = Nothing, Optional ByRef a8 As Object = Nothing, Optional ByRef a9 As Object = Nothing)
            a0 = Nothing : a1 = Nothing : a2 = Nothing : a3 = Nothing : a4 = Nothing
            a5 = Nothing : a6 = Nothing : a7 = Nothing : a8 = Nothing : a9 = Nothing
        End Sub

    End Module

    ''' <summary>VB6 file statements over Microsoft.VisualBasic.FileSystem (file numbers shared by every caller).</summary>
    Public Module VB6FileMethods

        ''' <summary>
        ''' The RangeNumber argument is ignored and the number always comes from
        ''' FileSystem.FreeFile, which hands out 1 to 255, unlike VB6, where FreeFile(1) gives a
        ''' number from 256 to 511.
        ''' </summary>
        Public Function FreeFile6(Optional ByVal RangeNumber As Integer = 0) As Integer
            Return FileSystem.FreeFile()
        End Function

        Public Sub FileOpen6(ByVal FileNumber As Integer, ByVal FileName As String, ByVal Mode As OpenMode, Optional ByVal Access As OpenAccess = OpenAccess.Default, Optional ByVal Share As OpenShare = OpenShare.Default, Optional ByVal RecordLength As Integer = -1)
            FileSystem.FileOpen(FileNumber, Caminho(FileName), Mode, Access, Share, RecordLength)
        End Sub

        Public Function FileLineInput6(ByVal FileNumber As Integer) As String
            Return FileSystem.LineInput(FileNumber)
        End Function

        Public Sub FilePrintLine6(ByVal FileNumber As Integer, ByVal ParamArray Output() As Object)
            FileSystem.PrintLine(FileNumber, Output)
        End Sub

        Public Function EOF6(ByVal FileNumber As Integer) As Boolean
            Return FileSystem.EOF(FileNumber)
        End Function

        Public Sub FileClose6(ByVal ParamArray FileNumbers() As Integer)
            FileSystem.FileClose(FileNumbers)
        End Sub

    End Module

    Public Module VB6VariantMethods

        Public Function DateDiff6(ByVal Interval As String, ByVal Date1 As Object, ByVal Date2 As Object, Optional ByVal DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday, Optional ByVal WeekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As Long
            Return DateAndTime.DateDiff(Interval, ParaData(Date1), ParaData(Date2), DayOfWeek, WeekOfYear)
        End Function

        Public Function DateAdd6(ByVal Interval As String, ByVal Number As Double, ByVal DateValue As Object) As Date
            Return DateAndTime.DateAdd(Interval, Number, ParaData(DateValue))
        End Function

        ''' <summary>VB6 IsMissing: only an argument left out (Nothing or Missing) is missing.</summary>
        Public Function IsMissing6(ByVal ArgName As Object) As Boolean
            Return ArgName Is Nothing OrElse TypeOf ArgName Is Reflection.Missing
        End Function

        Private Function ParaData(ByVal v As Object) As Date
            Dim d As Date
            If Not IsDBNull(v) AndAlso v IsNot Nothing AndAlso ComoData(v, d) Then Return d
            Return CDate(v) ' raises the VB error for what is not a date
        End Function

    End Module

    Public Module VB6Support

        Private ReadOnly Numeros As New ConditionalWeakTable(Of Object, Object)
        Private ProximoHandle As Integer

        ''' <summary>VB6 Picture.Handle: the same picture object always gives the same number; no picture gives 0.</summary>
        Public Function GetPictureHandle6(ByVal Picture As Object) As Integer
            If Picture Is Nothing Then Return 0
            SyncLock Numeros
                ' The number is a counter that starts at 1 and grows by one for each new picture
                ' object. It is not a GDI handle as in VB6, so it cannot be passed to Windows
                ' drawing calls.
                Return CInt(Numeros.GetValue(Picture, Function(p) Threading.Interlocked.Increment(ProximoHandle)))
            End SyncLock
        End Function

        ''' <summary>VB6 Font.Name = ...: a .NET font cannot change, so the variable gets a new font of that name.</summary>
        Public Sub FontChangeName6(ByRef Font As Font, ByVal Name As String)
            Font = New Font(Name, Font.Size, Font.Style)
        End Sub

    End Module

    Public Module VB6SpecialMethods

        ''' <summary>Passes a copy, so a ByRef parameter cannot change the caller's property.</summary>
        Public Function ByVal6(Of T)(ByVal Value As T) As T
            Return Value
        End Function

    End Module

End Namespace
