''' <summary>
''' Every field is a String, so numeric and date columns need converting before arithmetic or
''' comparison.
''' </summary>
Structure HISTFINBENEF
    Dim C001 As String 'CHAR(3)
    Dim C002 As String 'INT(0)
    Dim C003 As String 'INT(0)
    Dim C004 As String 'INT(0)
    Dim C005 As String 'SMALLINT(0)
    Dim C006 As String 'INT(0)
    Dim C007 As String 'INT(0)
    ''' <summary>
    ''' NUMERIC(15,2) holds 13 integer digits and 2 decimals, e.g. 12345.67.
    ''' </summary>
    Dim C008 As String 'NUMERIC(15,2)
    Dim C009 As String 'NUMERIC(15,2)
    Dim C010 As String 'NUMERIC(15,2)
    Dim C011 As String 'INT(0)
    Dim C012 As String 'TipoFolha()
    Dim C013 As String 'DateTime()
    Dim C014 As String 'INT(0)
    Dim C015 As String 'CHAR(1)
    Dim C016 As String 'CHAR(6)
    Dim C017 As String 'DateTime()
    Dim C018 As String 'DateTime()
End Structure
