' Builds a Telerik report of detailed audit findings for one stage and one study. Setting IdEtapa,
' IdEstudio or IdEmpresa writes the value into the report parameter of the same name and then
' stores it in the backing field. When the report is processed, the NeedDataSource handler queries
' findings with IdEtapa and IdEstudio and binds the first result table. IdEtapa and IdEstudio
' therefore have to be set before processing starts. The shared functions return localized label
' text from the Idioma resources, or look up descriptive values by id through data-access objects
' and located services.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class HallazgosDetalladoPruebasCumplimiento
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' The data source is cleared so that Telerik raises NeedDataSource, which loads the
        ' findings when the report is processed.
        Me.DataSource = Nothing
    End Sub
    Private _idEtapa As String
    Public Property IdEtapa As String
        Get
            Return _idEtapa
        End Get
        Set(value As String)
            ' The report parameter is updated before the backing field. If the parameter lookup
            ' throws, the field keeps its previous value.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            ' Same order as IdEtapa: the parameter is set first, then the field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' IdEmpresa is stored and pushed to its parameter, but NeedDataSource does not read
            ' it.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Returns Object because no return type is declared. The name comes from the first row of the
    ''' loaded study.
    ''' </summary>
    Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicioEtapaUno.CargarEstudio(idEstudio)
        ' Item(0) throws if the study id loads no rows. No empty case is handled here.
        Return ds.TblEstudio.Item(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Takes a study id, not a company id. The company name is read from the study's own row.
    ''' </summary>
    Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicioEtapaUno.CargarEstudio(idEstudio)
        Return ds.TblEstudio.Item(0).nombreEmpresa
    End Function
    Shared Function LlenarCalificaciondeImpacto(ByVal idCalificaionImpacto As Integer)
        Dim daoHallazgos As New audDaoHallazgos
        Dim dsCalificacionImpacto As DataSet = daoHallazgos.ConsultarPrioridadCalificacionImpacto(idCalificaionImpacto)
        ' Unlike the comparison-standard lookup below, this does not check the row count first. A
        ' missing rating throws instead of returning an empty string.
        Return dsCalificacionImpacto.Tables.Item(0).Rows.Item(0).Item("descripcion")
    End Function

    Shared Function LlenarEstandaresdeComparacion(ByVal idEstandarComparacion As Integer)

        Dim daoHallazgos As New audDaoHallazgos
        Dim dsEstandarComparacion As DataSet = daoHallazgos.ConsultarEstandarComparacion(idEstandarComparacion)
        ' A standard id with no matching row yields an empty string rather than an exception.
        If dsEstandarComparacion.Tables(0).Rows.Count > 0 Then
            Return dsEstandarComparacion.Tables.Item(0).Rows.Item(0).Item("descripcion")
        Else
            Return ""

        End If

    End Function

    Shared Function CargarUsuario(ByVal idUsuario As Integer)
        Dim daoUsuario As New DaoUsuario
        ' Ids of zero or below skip the query and return an empty string. For example, id 7
        ' returns "7-" followed by that user's nombreUsuario.
        If idUsuario > 0 Then
            Dim dsUsuario As DsUsuario = daoUsuario.ConsultarUsuarioPoridUsuario(idUsuario)
            ' Only the first row is read. An id above zero with no matching user throws.
            Return dsUsuario.TblUsuario.Item(0).idUsuario & "-" & dsUsuario.TblUsuario.Item(0).nombreUsuario
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' This and the other parameterless functions return text from the Idioma resources, so labels
    ''' follow the culture those resources resolve against.
    ''' </summary>
    Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Shared Function Referenciapapeltrabajo() As String
        Return My.Resources.Idioma.Referenciapapeltrabajo
    End Function
    Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Shared Function ReporteHallazgosDetallado() As String
        Return My.Resources.Idioma.ReporteHallazgosDetallado
    End Function
    Shared Function Sitio() As String
        Return My.Resources.Idioma.Sitio
    End Function
    Shared Function id() As String
        Return My.Resources.Idioma.Id
    End Function
    Shared Function Hallazgo() As String
        Return My.Resources.Idioma.Hallazgo
    End Function
    Shared Function CausasHallazgo() As String
        Return My.Resources.Idioma.CausasHallazgo
    End Function
    Shared Function DescripcionHallazgo() As String
        Return My.Resources.Idioma.DescripcionHallazgo
    End Function

    Shared Function DetalleHallazgo() As String
        Return My.Resources.Idioma.detalleHallazgo
    End Function

    Shared Function CalificacionesDelImpacto() As String
        Return My.Resources.Idioma.calificacionesImpacto
    End Function
    Shared Function Criticidad() As String
        Return My.Resources.Idioma.Criticidad
    End Function
    Shared Function DescripcionDelImpacto() As String
        ' Returns the same Descripcion resource as DescripcionEstandarComparacion, so both labels
        ' always read alike.
        Return My.Resources.Idioma.Descripcion
    End Function
    Shared Function EstandarComparacion() As String
        Return My.Resources.Idioma.EstandaresComparacion
    End Function
    Shared Function DescripcionEstandarComparacion() As String
        Return My.Resources.Idioma.Descripcion
    End Function
    Shared Function TipoEstandarComparacion() As String
        Return My.Resources.Idioma.TipoEstandarComparacion
    End Function
    Shared Function elaboradopor() As String
        Return My.Resources.Idioma.elaboradopor
    End Function
    Shared Function Auditor() As String
        Return My.Resources.Idioma.Auditor
    End Function
    Shared Function fechaElaboracion() As String
        Return My.Resources.Idioma.FechaElaboracion
    End Function
    Shared Function Revisadopor() As String
        Return My.Resources.Idioma.revisadopor
    End Function
    Shared Function Fecharevision() As String
        Return My.Resources.Idioma.FechaRevision
    End Function
    Shared Function NombreSitio(ByVal idSitio As Integer) As String
        Dim daoSitio As New DaoSitio
        Dim dsSitio As DataSet = daoSitio.ConsultarSitioporIdSitioSeleccionado(idSitio)
        ' Reads the first row without a count check. An unknown site id throws.
        Return dsSitio.Tables(0).Rows(0).Item("nombresitio")

    End Function

    Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
    Protected Sub HallazgosDetalladoPruebasCumplimiento_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing-time report instance, so the data is bound to it rather
        ' than to the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim daoHallazgo As New audDaoHallazgos
        ' Only IdEtapa and IdEstudio are passed as variable arguments. The remaining filter
        ' arguments are fixed at empty strings, with "S" in the seventh position.
        Dim ds As DataSet = daoHallazgo.ConsultarDatosHallazgos(IdEtapa, IdEstudio, "", "", "", "", "S", "")
        Dim hallazgos As DataTable = New System.Data.DataTable("Table")
        ' Merge copies the schema and rows of the first result table into a new table named
        ' "Table".
        hallazgos.Merge(ds.Tables(0))
        ' DataMember must match the name given to the table above, or the report finds no rows.
        processingReport.DataMember = "Table"
        processingReport.DataSource = hallazgos
    End Sub
    Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Shared Function Licencia() As String
        Dim configuracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoConfiguracionEmpresa As New DaoEmpresa
        Dim dsEmpresa As DataSet = daoConfiguracionEmpresa.LicenciaAdquirida
        ' Produces the license label, a space, and the nombreEmpresa value from the first row
        ' returned by LicenciaAdquirida.
        Return My.Resources.Idioma.Licencia & " " & dsEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
