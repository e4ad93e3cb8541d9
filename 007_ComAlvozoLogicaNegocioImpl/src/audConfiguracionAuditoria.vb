' Exposes audit configuration operations for questions, audit types and criteria by forwarding
' each call unchanged to the object returned by audGestorAuditoria.getInstance. Every method
' fetches that object afresh, passes its arguments in the same order and hands back the result as
' it comes, so the class keeps no fields and imposes no call order. Any validation, persistence or
' error handling lies in the gestor, not here. Callers reach these methods through
' IaudConfiguracionAuditoria, and the Implements clauses bind each interface member to its method,
' so renaming a method here leaves the interface contract unchanged.
Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.Comunes.TO
Imports System.Runtime.Remoting.Messaging
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
''' <summary>
''' Clase de Lógica de Negocio Implementada  para Configuración de auditorias
''' </summary>
''' <remarks></remarks>
Public Class audConfiguracionAuditoria : Implements IaudConfiguracionAuditoria

       ''' <summary>
       ''' Both keys arrive as strings and pass through without conversion. The result is a plain
       ''' DataSet rather than one of the typed datasets the other queries return, so callers must
       ''' read its tables by name.
       ''' </summary>
       Public Function ConsultarPreguntaPorid(ByVal idPregunta As String, ByVal idCriterio As String, ByVal idEmpresa As Integer) As Data.DataSet Implements IaudConfiguracionAuditoria.ConsultarPreguntaPorid
           Dim gestorPreguntas As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           Return gestorPreguntas.ConsultarPreguntasPorid(idPregunta, idCriterio, idEmpresa)
       End Function

       ''' <summary>
       ''' Passes the whole typed dataset to the gestor with no checks here. The Sub returns
       ''' nothing, so a failure reaches the caller only as an exception from the gestor.
       ''' </summary>
       Public Sub GuardarPreguntaCobit(ByVal Pregunta As LogicaNegocio.DsPreguntaCobit) Implements IaudConfiguracionAuditoria.GuardarPreguntaCobit
           Dim gestorPreguntasCobit As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           gestorPreguntasCobit.GuardarPreguntaCobit(Pregunta)
       End Sub
       Public Sub EliminarPreguntaCobit(ByVal IdPregunta As Integer) Implements IaudConfiguracionAuditoria.EliminarPreguntaCobit
           Dim gestorAuditoria As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           gestorAuditoria.EliminarPreguntaCobit(IdPregunta)
       End Sub
       ''' <summary>
       ''' This load and the PorId query below take the same key but forward to different gestor
       ''' methods, so switching between them can change what the returned dataset holds.
       ''' </summary>
       Public Function CargarTipoAuditoria(ByVal idTipoAuditoria As Integer) As LogicaNegocio.DsTiposAuditoria Implements IaudConfiguracionAuditoria.CargarTipoAuditoria
           Dim gestorTipoAuditoria As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           Return gestorTipoAuditoria.CargarTipoAuditoria(idTipoAuditoria)
       End Function

       Public Function ConsultarTipoauditoriaPorId(ByVal idTipoAuditoria As Integer) As LogicaNegocio.DsTiposAuditoria Implements IaudConfiguracionAuditoria.ConsultarTipoauditoriaPorId
           Dim gestorTipoAuditoria As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           Return gestorTipoAuditoria.ConsultarTipoAuditoriaPorid(idTipoAuditoria)
       End Function

       Public Sub GuardarTipoAuditorias(ByVal TipoAuditoria As LogicaNegocio.DsTiposAuditoria) Implements IaudConfiguracionAuditoria.GuardarTipoAuditorias
           Dim gestorTipoAuditoria As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           gestorTipoAuditoria.GuardarTipoAuditorias(TipoAuditoria)
       End Sub

       Public Sub EliminarTipoAuditoria(ByVal IdTipoAuditoria As Integer) Implements IaudConfiguracionAuditoria.EliminarTipoAuditoria
           Dim gestorAuditoria As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           gestorAuditoria.EliminarTipoAuditoria(IdTipoAuditoria)
       End Sub

       Public Function CargarCriterioCobit(ByVal idEmpresa As Integer, ByVal idCriterioCobit As String) As LogicaNegocio.DsCriterioCobit Implements IaudConfiguracionAuditoria.CargarCriterioCobit
           Dim gestorCriterioCobit As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           Return gestorCriterioCobit.CargarCriterioCobit(idEmpresa, idCriterioCobit)
       End Function

       Public Function ConsultarCriterioCobitPorId(ByVal idEmpresa As Integer, ByVal idCriterioCobit As String) As LogicaNegocio.DsCriterioCobit Implements IaudConfiguracionAuditoria.ConsultarCriterioCobitPorId
           Dim gestorCriterioCobit As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           Return gestorCriterioCobit.ConsultarCriterioCobitPorid(idEmpresa, idCriterioCobit)
       End Function

       ''' <summary>
       ''' Takes the same parameters as ConsultarCriterioCobitPorId but forwards to the gestor's
       ''' PoridEmpresa query, so the two calls differ only in which gestor method runs.
       ''' </summary>
       Public Function ConsultarCriterioCobitPorIdEmpresa(ByVal idEmpresa As Integer, ByVal idCriterioCobit As String) As LogicaNegocio.DsCriterioCobit Implements IaudConfiguracionAuditoria.ConsultarCriterioCobitPorIdEmpresa
           Dim gestorCriterioCobit As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           Return gestorCriterioCobit.ConsultarCriterioCobitPoridEmpresa(idEmpresa, idCriterioCobit)
       End Function

       Public Sub GuardarCriterioCobit(ByVal CriterioCobit As LogicaNegocio.DsCriterioCobit) Implements IaudConfiguracionAuditoria.GuardarCriterioCobit
           Dim gestorCriterioCobit As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           gestorCriterioCobit.GuardarCriterioCobit(CriterioCobit)
       End Sub

       ''' <summary>
       ''' The criterion key is an Integer here, whereas the load and query methods above receive it
       ''' as a String, so a caller holding the string form must convert it first.
       ''' </summary>
       Public Sub EliminarCriterioCobit(ByVal IdCriterioCobit As Integer) Implements IaudConfiguracionAuditoria.EliminarCriterioCobit
           Dim gestorAuditoria As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
           gestorAuditoria.EliminarCriterioCobit(IdCriterioCobit)
       End Sub
End Class
