' Declares an empty class with no members, fields or implemented interface.
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Imports Com.Alvozo.LogicaNegocioImpl.audGestorConfiguracion
Public Class audEjecutarAuditoria

End Class
