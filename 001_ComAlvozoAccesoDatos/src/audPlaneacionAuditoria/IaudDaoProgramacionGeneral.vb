Namespace audPlaneacionAuditoria
    ''' <summary>
    ''' Declares no members, so a class can implement it without adding any code.
    ''' </summary>
    Public Interface IaudDaoProgramacionGeneral

    End Interface
End Namespace
