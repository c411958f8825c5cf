''' <summary>
''' Every field is a String; the trailing comments give the column types.
''' </summary>
Structure AtualContaAgencia
    Dim C001 As String 'CHAR(6)
    Dim C002 As String 'CHAR(4)
    Dim C003 As String 'NUMERIC(6)
    Dim C004 As String 'NUMERIC(6)
    Dim C005 As String 'DateTime()
    Dim C006 As String 'CHAR(6)
End Structure
