' Declares access to macroprocess types through a per-company list returned as a typed table,
' lookups by id or by name, an Integer usage count and a delete.
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>TipoMacroproceso</c>
    Public Interface IDaoTipoMacroproceso

        Function ConsultarTipoMacroproceso(ByVal idEmpresa As Integer) As DsTipoMacroproceso.TblTipoMacroprocesoDataTable

        Function ConsultarTipoMacroprocesosPoridTipoMacro(ByVal IdTipoMacroproceso As Integer) As DsTipoMacroproceso

        Function GuardarTipoMacroproceso(ByVal tipoMacroproceso As DsTipoMacroproceso, ByVal db As IDataBase) As Integer

        ''' <summary>
        ''' The name to search for travels inside a DsTipoMacroproceso rather than as a string
        ''' argument, and the result comes back in the same dataset type.
        ''' </summary>
        Function ObtenerTipoMacroprocesoPorNombre(ByVal tipoMacroproceso As DsTipoMacroproceso) As DsTipoMacroproceso

        Function ContarTiposProcesoEnEstudio(ByVal idTipoProceso As Integer) As Integer

        ''' <summary>
        ''' Delete takes the caller's IDataBase, while the usage count above does not.
        ''' </summary>
        Sub EliminarTipoProceso(ByVal idTipoProceso As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
