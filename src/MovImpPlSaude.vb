''' <summary>
''' Every field is a String; convert the Integer and Smallint columns before doing numeric work.
''' </summary>
Structure MovImpPlSaude
    Dim C001 As String 'Integer
    Dim C002 As String 'Smallint
    Dim C003 As String 'Integer
    Dim C004 As String 'Integer
    Dim C005 As String 'Integer
    Dim C006 As String 'Integer
    Dim C007 As String 'Integer
    Dim C008 As String 'CHAR(30)
    Dim C009 As String 'CHAR(11)
    Dim C010 As String 'INT(0)
    Dim C011 As String 'CHAR(50)
End Structure
