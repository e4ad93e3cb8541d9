Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Audit trail of the changes made to the tables of a study (RastroCambios rows of the study).
    ''' </summary>
    Public Class DaoRastrosCambiosEGR
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoRastrosCambiosEGR

        ''' <summary>
        ''' The same filters as DaoRastrosCambios.ConsultarCambiosEnTabla, on the changes of the
        ''' study idEstudio.
        ''' </summary>
        Public Function ConsultarCambiosEnTablaEnEGR(ByVal parametrosConsultaCambios As DsConsultaCambios) As DataSet Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoRastrosCambiosEGR.ConsultarCambiosEnTablaEnEGR
            Return New DaoRastrosCambios().ConsultarCambios(parametrosConsultaCambios, True)
        End Function

    End Class
End Namespace
