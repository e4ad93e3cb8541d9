' Implements company configuration by routing each request to one of five gestors obtained through
' getInstance. audGestorEmpresa handles companies, processes and evaluation methods,
' audGestorTipoEmpresa handles company types, and audGestorSectorEconomico handles economic
' sectors. audGestorModeloRiesgo handles risk models and their categories, and audGestorAuditoria
' handles audits of an audited entity. Every method fetches its gestor per call, passes its
' arguments through in order and returns the gestor's result as is, so no state is kept between
' calls. The class also derives from ConfiguracionEmpresa, whose members are inherited alongside
' these interface methods.
Imports Com.Alvozo.LogicaNegocioImpl.audGestorConfiguracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
''' <summary>
''' Clase de Lógica de Negocio Implementada  para Configuración de Empresas
''' </summary>
''' <remarks></remarks>
Public Class audConfiguracionEmpresa : Inherits ConfiguracionEmpresa : Implements IaudConfiguracionEmpresa

    Public Function CargarEmpresa(ByVal idEmpresa As Integer) As LogicaNegocio.DsEmpresa Implements IaudConfiguracionEmpresa.CargarEmpresa
        Dim gestorEmpresa As audGestorEmpresa = audGestorEmpresa.getInstance
        Return gestorEmpresa.CargarEmpresa(idEmpresa)
    End Function

    ''' <summary>
    ''' Although it is routed through the company gestor, this returns a DsTrabajosAuditoria dataset
    ''' keyed by process id, not a company dataset.
    ''' </summary>
    Public Function CargarProceso(ByVal idProceso As Integer) As LogicaNegocio.DsTrabajosAuditoria Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.CargarProceso
        Dim gestorEmpresa As audGestorEmpresa = audGestorEmpresa.getInstance
        Return gestorEmpresa.CargarProceso(idProceso)
    End Function

    ''' <summary>
    ''' Takes no filter, so the result is whatever full list the type gestor returns. The call omits
    ''' parentheses, which Visual Basic allows for a parameterless function.
    ''' </summary>
    Public Function ConsultarTipoEmpresa() As LogicaNegocio.DsTipoEmpresa Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.ConsultarTipoEmpresa
        Dim gestorTipoEmpresa As audGestorTipoEmpresa = audGestorTipoEmpresa.getInstance
        Return gestorTipoEmpresa.ConsultarTipoEmpresa
    End Function

    Public Function ConsultarSectorEconomico() As LogicaNegocio.DsSectorEconomico Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.ConsultarSectorEconomico
        Dim gestorSectorE As audGestorSectorEconomico = audGestorSectorEconomico.getInstance
        Return gestorSectorE.ConsultarSectorEconomico()
    End Function

    ''' <summary>
    ''' The evaluation methods come from the company gestor rather than a dedicated one, and the
    ''' call takes no arguments.
    ''' </summary>
    Public Function ObtenerMetodo() As LogicaNegocio.DsMetodoEvaluacion Implements IaudConfiguracionEmpresa.ObtenerMetodo
        Dim gestorEmpresa As audGestorConfiguracion.audGestorEmpresa = audGestorConfiguracion.audGestorEmpresa.getInstance
        Return gestorEmpresa.ObtenerMetodo()
    End Function


    ''' <summary>
    ''' Loads a single sector by id, unlike ConsultarSectorEconomico, which takes no key.
    ''' </summary>
    Public Function CargarSectorEconomico(ByVal idSectorE As Integer) As LogicaNegocio.DsSectorEconomico Implements IaudConfiguracionEmpresa.CargarSectorEconomico
        Dim gestorSectorE As audGestorConfiguracion.audGestorSectorEconomico = audGestorConfiguracion.audGestorSectorEconomico.getInstance
        Return gestorSectorE.CargarSectorEconomico(idSectorE)
    End Function

    Public Sub GuardarSectorEconomico(ByVal sectorE As LogicaNegocio.DsSectorEconomico) Implements IaudConfiguracionEmpresa.GuardarSectorEconomico
        Dim gestorSectorE As audGestorConfiguracion.audGestorSectorEconomico = audGestorConfiguracion.audGestorSectorEconomico.getInstance
        gestorSectorE.GuardarSectorEconomico(sectorE)
    End Sub

    ''' <summary>
    ''' Saves the type dataset as a whole. Nothing is returned, so callers learn of a failure only
    ''' through exceptions the gestor raises.
    ''' </summary>
    Public Sub GuardarTipoEmpresa(ByVal tipoE As LogicaNegocio.DsTipoEmpresa) Implements IaudConfiguracionEmpresa.GuardarTipoEmpresa
        Dim gestorTipoEmpresa As audGestorConfiguracion.audGestorTipoEmpresa = audGestorConfiguracion.audGestorTipoEmpresa.getInstance
        gestorTipoEmpresa.GuardarTipoEmpresa(tipoE)
    End Sub

    Public Function ConsultarOpcionesModelosRiesgoParaEmpresa(ByVal idEmpresa As Integer) As LogicaNegocio.DsModeloRiesgo Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.ConsultarOpcionesModelosRiesgoParaEmpresa
        Dim gestorModeloRiesgo As audGestorConfiguracion.audGestorModeloRiesgo = audGestorConfiguracion.audGestorModeloRiesgo.getInstance
        Return gestorModeloRiesgo.ConsultarOpcionesModelosRiesgoParaEmpresa(idEmpresa)
    End Function

    ''' <summary>
    ''' The seleccion flag is forwarded untouched along with the model dataset; its meaning is
    ''' settled inside the model gestor.
    ''' </summary>
    Public Sub GuardarModeloRiesgoPorEmpresa(ByVal modelo As LogicaNegocio.DsModeloRiesgo, ByVal seleccion As Boolean) Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.GuardarModeloRiesgoPorEmpresa
        Dim gestorModeloRiesgo As audGestorConfiguracion.audGestorModeloRiesgo = audGestorConfiguracion.audGestorModeloRiesgo.getInstance
        gestorModeloRiesgo.GuardarModeloRiesgoPorEmpresa(modelo, seleccion)
    End Sub

    Public Function ConsultarCategoriasPorModeloRiesgo(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As LogicaNegocio.DsCategoriaRiesgo Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.ConsultarCategoriasPorModeloRiesgo
        Dim gestorModelo As audGestorConfiguracion.audGestorModeloRiesgo = audGestorConfiguracion.audGestorModeloRiesgo.getInstance
        Return gestorModelo.ConsultarCategoriasPorModeloRiesgo(idModRiesgo, idEmpresa)
    End Function

    ''' <summary>
    ''' Takes the same parameters as ConsultarCategoriasPorModeloRiesgo, model first and then
    ''' company, but forwards to the gestor's Interna query, so the two differ only in which gestor
    ''' method runs.
    ''' </summary>
    Public Function ConsultarCategoriasPorModeloRiesgoInterna(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As LogicaNegocio.DsCategoriaRiesgo Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.ConsultarCategoriasPorModeloRiesgoInterna
        Dim gestorModelo As audGestorConfiguracion.audGestorModeloRiesgo = audGestorConfiguracion.audGestorModeloRiesgo.getInstance
        Return gestorModelo.ConsultarCategoriasPorModeloRiesgoInterna(idModRiesgo, idEmpresa)
    End Function

    ''' <summary>
    ''' Only the model id is sent. Any checks on linked categories or companies are left to the
    ''' gestor, since none are made here.
    ''' </summary>
    Public Sub EliminarModeloRiesgo(ByVal idModeloRiesgo As Integer) Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.EliminarModeloRiesgo
        Dim gestorModelo As audGestorConfiguracion.audGestorModeloRiesgo = audGestorConfiguracion.audGestorModeloRiesgo.getInstance
        gestorModelo.EliminarModeloRiesgo(idModeloRiesgo)
    End Sub

    ''' <summary>
    ''' Keyed by model id only, with no company argument, unlike the category queries above.
    ''' </summary>
    Public Function CargarModeloRiesgoPorIdModelo(ByVal IdModeloRiesgo As Integer) As LogicaNegocio.DsModeloRiesgo Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.CargarModeloRiesgoPorIdModelo
        Dim gestorModelo As audGestorConfiguracion.audGestorModeloRiesgo = audGestorConfiguracion.audGestorModeloRiesgo.getInstance
        Return gestorModelo.CargarModeloRiesgoPorIdModelo(IdModeloRiesgo)
    End Function

    Public Sub GuardarModeloRiesgo(ByVal modeloRiesgo As LogicaNegocio.DsModeloRiesgo) Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.GuardarModeloRiesgo
        Dim gestorModelo As audGestorConfiguracion.audGestorModeloRiesgo = audGestorConfiguracion.audGestorModeloRiesgo.getInstance
        gestorModelo.GuardarModeloRiesgo(modeloRiesgo)
    End Sub

    ''' <summary>
    ''' The company id is passed to the audit gestor as the audited entity. This is the only member
    ''' in this class that uses audGestorAuditoria.
    ''' </summary>
    Public Function ConsultarAuditoriasPorEntidadAuditada(ByVal idEmpresa As Integer) As LogicaNegocio.DsAuditoria Implements LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa.ConsultarAuditoriasPorEntidadAuditada
        Dim gestorAuditoria As audGestorConfiguracion.audGestorAuditoria = audGestorConfiguracion.audGestorAuditoria.getInstance
        Return gestorAuditoria.ConsultarAuditoriasPorEntidadAuditada(idEmpresa)
    End Function

End Class
