Module CRLibMatric
    ''' <summary>
    ''' A module field is one shared record for the whole application.
    ''' </summary>
    Public MATRIC As TD_SelMatric
End Module
