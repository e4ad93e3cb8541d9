' Defines saving, deleting and lookup of DsTipoRiesgo sets by record id, by company, or by company
' and text value; save and delete take the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos

    Public Interface IDaoTipoRiesgo

        Function GuardarTipoRiesgo(ByVal tipoRiesgo As DsTipoRiesgo, ByVal db As IDataBase) As Int32

        Function ConsultarTipoRiesgoPoridTipoRiesgo(ByVal idTipoRiesgo As Integer) As DsTipoRiesgo

        Function ConsultarTipoRiesgoPoridEmpresa(ByVal idEmpresa As Integer) As DsTipoRiesgo

        Function ConsultarTipoRiesgoPoridEmpresaAnddescripcionTipo(ByVal idEmpresa As Integer, ByVal descripcionTipo As String) As DsTipoRiesgo

        Sub EliminarTipoRiesgo(ByVal id As Integer, ByVal db As IDataBase)

        ''' <summary>
        ''' Takes the same id as EliminarTipoRiesgo and returns an Integer count.
        ''' </summary>
        Function ContarTipoRiesgoEnEstudioAmenaza(ByVal id As Integer) As Integer


    End Interface

End Namespace
