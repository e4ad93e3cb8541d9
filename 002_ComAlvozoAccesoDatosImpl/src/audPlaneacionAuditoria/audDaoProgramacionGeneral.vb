' Declares audDaoProgramacionGeneral as an implementation of IaudDaoProgramacionGeneral with no
' members of its own.
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria



Namespace audPlaneacionAuditoria

    Public Class audDaoProgramacionGeneral
        Implements IaudDaoProgramacionGeneral

    End Class

End Namespace
