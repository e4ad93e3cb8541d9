' Builds a Telerik report of the follow-up status of external items for one fiscal year and one
' company. Setting AnnoFiscal or IdEmpresa first writes the value into the report parameter of the
' same name and then stores it in the field. When the engine raises NeedDataSource, the handler
' loads rows for the stored year and company and replaces the one-letter status codes with
' localized text. It then copies the data into a table named "Table" and binds that table to the
' processing report. The shared functions return localized captions, or texts looked up through
' services on each call.
#Region " Imports "

Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.LocalizadorServicios
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Drawing.Printing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports System.Data.SqlClient

#End Region

Partial Public Class ReporteEstadoSeguimientoExternas
    Inherits Telerik.Reporting.Report

#Region " Propiedades "

    ''' <summary>
    ''' Read by the NeedDataSource handler, so it must be set before the report renders.
    ''' </summary>
    Private _annoFiscal As Int32
    Private _idEmpresa As Int32

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Telerik raises NeedDataSource only while DataSource is Nothing, so binding data here would
    ''' stop the handler below from ever running.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'Cada vez que se ejecuta el reporte se actualiza el datasource
        DataSource = Nothing
    End Sub

#End Region

#Region " Propiedades "

    Public Property AnnoFiscal() As Int32
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Int32)
            'Cada vez que se establece el valor de la propiedad se manda a llamar
            'al metodo que actualizara el valor del parametro en la vista previa del reporte
            InicializarAnnoFiscal(value)

            ' The parameter is updated before the field, so if the parameter lookup throws, the
            ' field keeps its previous value.
            _annoFiscal = value
        End Set
    End Property

    Public Property IdEmpresa() As Int32
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Int32)
            'Cada vez que se establece el valor de la propiedad se manda a llamar
            'al metodo que actualizara el valor del parametro en la vista previa del reporte
            InicializarEmpresa(value)

            _idEmpresa = value
        End Set
    End Property

#End Region

#Region " Métodos "

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        ' The name must match a parameter defined on the report, or the indexer lookup fails.
        ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Joins FechaInicio and FechaFin from the first row of the first table with a hyphen, so a
    ''' fiscal year with no rows raises an exception instead of returning empty text.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)

        Dim planaudservice As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        planaudservice = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim planAnual As New audDaoPlanAnualAuditoria
        Dim ds As DataSet = planAnual.ConsultarAnnoFiscal(AnnoFiscal)
        Return ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")

    End Function

    ''' <summary>
    ''' Loads the company through the configuration service and returns nombreEmpresa from its first
    ''' TblEmpresa row, which must exist.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        Dim configuracionempresa As IConfiguracionEmpresa
        configuracionempresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        Dim datosEmpresa As DsEmpresa = configuracionempresa.CargarEmpresa(IdEmpresa)
        Return datosEmpresa.TblEmpresa(0).nombreEmpresa

    End Function

    Private Sub TrabajoAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' The sender is the processing instance, so the data is bound to it rather than to Me.
        Dim procesingReport = CType(sender, Telerik.Reporting.Processing.Report)
        'Aquí hay que establecer el DataSource o los parámetros.

        Dim seguimiento As DsSeguimientoExternas
        Dim empresaservice As IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), IaudConfiguracionEmpresa)
        Dim daoseguimiento As New audDaoSeguimiento
        ' Uses the current AnnoFiscal and IdEmpresa values and passes an empty string as the third
        ' argument.
        seguimiento = daoseguimiento.ReporteEstadoSeguimientosExternas(AnnoFiscal, IdEmpresa, "")

        ' Each check trims the current value and swaps a code for its resource text. Codes other
        ' than I, E, T, C and A are left unchanged. The checks run in sequence on the updated
        ' value, so a resource text that itself trims to a later code would be replaced again.
        For Each orden As DsSeguimientoExternas.TblSeguimientoRow In seguimiento.TblSeguimiento
            If Trim(orden.estado) = "I" Then
                orden.estado = My.Resources.Idioma.I
            End If

            If Trim(orden.estado) = "E" Then
                orden.estado = My.Resources.Idioma.E
            End If

            If Trim(orden.estado) = "T" Then
                orden.estado = My.Resources.Idioma.T
            End If

            If Trim(orden.estado) = "C" Then
                orden.estado = My.Resources.Idioma.C
            End If

            If Trim(orden.estado) = "A" Then
                orden.estado = My.Resources.Idioma.A
            End If
        Next

        ' Merging copies the schema and rows of the dataset's first table into a table whose name
        ' matches the DataMember set next.
        Dim dtrep As New DataTable("Table")
        dtrep.Merge(seguimiento.Tables(0))

        procesingReport.DataMember = "Table"
        procesingReport.DataSource = dtrep

    End Sub

#Region " Funciones para la internacionalización "

    ''' <summary>
    ''' These functions read the resource file for the current UI culture on every call.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function


    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    Public Shared Function TrabajoAuditoria() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function

    Public Shared Function Empresa() As String
        Return My.Resources.Idioma.Empresa
    End Function

    Public Shared Function Sector() As String
        Return My.Resources.Idioma.Sector
    End Function

    Public Shared Function PorcentajeAvance() As String
        Return My.Resources.Idioma.PorcentajeAvance
    End Function

    Public Shared Function Descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    Public Shared Function Comentarios() As String
        Return My.Resources.Idioma.Comentarios
    End Function

    Public Shared Function Estado() As String
        Return My.Resources.Idioma.Estado
    End Function


    Public Shared Function ReporteseguimientoTrabajosAuditoria() As String
        ' Returns the summary-report title resource, not a resource named after the function.
        Return My.Resources.Idioma.ReporteResumenSeguimientoExternas
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function

    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Prefixes the Licencia text and a space to nombreEmpresa from the first row returned by
    ''' LicenciaAdquirida, which must contain at least one row.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim empresaservice As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim daoEmpresa As New DaoEmpresa
        Dim data As DataSet = daoEmpresa.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia & " " & data.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function


#End Region

#End Region

End Class
