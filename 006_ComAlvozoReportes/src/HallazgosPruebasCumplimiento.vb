Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Data
Imports Telerik.Reporting

Partial Public Class HallazgosPruebasCumplimiento
    Inherits Telerik.Reporting.Report

    Private _idEtapa As String
    Private _idHallazgo As Integer
    Private _idEstudio As Integer
    Private _idEmpresa As Integer

    ''' <summary>
    ''' Constructor de la clase que se encarga de crear la vista del reporte
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        Me.InitializeComponent()
        ' Leaving DataSource as Nothing makes the report raise NeedDataSource, where the findings
        ' table is built. Assigning a source here would stop that handler from running.
        Me.DataSource = Nothing
    End Sub

    'Se crearn las propiedades respectivas para cada uno de los parametros que entran al reporte y que se encargan de establecer los valores que se
    'configuraron en la pagina y que deben filtrar el reporte para que muestre la informacion especifica
    ''' <summary>
    ''' Propiedad que se encarga de recibir el valor asignado en el reporteador por el parametro de la etapa y lo envia al metodo correspondiente
    ''' </summary>
    ''' <value>Recibe como valor la etapa</value>
    ''' <returns>Retorna el valor de la etapa</returns>
    ''' <remarks></remarks>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal valor As String)
            ' The report parameter is written before the backing field. If the parameter lookup
            ' throws, the property keeps its old value.
            InicializarEtapa(valor)
            _idEtapa = valor
        End Set
    End Property

    ''' <summary>
    ''' Sub que se encarga de hacer efectivo el valor asignado al parametro de la etapa en el reportedor
    ''' </summary>
    ''' <param name="IdEtapa"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ' Parameter names are looked up as text. They must match the names declared in
        ' InitializeComponent.
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Propiedad que se encarga de recibir el valor asignado en el reporteador por el parametro del hallazgo y lo envia al metodo correspondiente
    ''' </summary>
    ''' <value>Recibe como valor el hallazgo</value>
    ''' <returns>Retorna el valor del hallazgo</returns>
    ''' <remarks></remarks>
    Public Property IdHallazgo() As Integer
        Get
            Return _idHallazgo
        End Get
        Set(ByVal valor As Integer)
            ' IdHallazgo is written to a report parameter of that name, and the lookup is by name.
            ' NeedDataSource does not read this property.
            InicializarHallazgo(valor)
            _idHallazgo = valor
        End Set
    End Property

    ''' <summary>
    ''' Sub que se encarga de hacer efectivo el valor asignado al parametro del hallazgo en el reportedor
    ''' </summary>
    ''' <param name="IdHallazgo">Recibe el id del hallazgo</param>
    ''' <remarks></remarks>
    Protected Sub InicializarHallazgo(ByVal IdHallazgo As Integer)
        Me.ReportParameters("IdHallazgo").Value = IdHallazgo
    End Sub

    ''' <summary>
    ''' Properiedad que toma el valor de el parametro IdEstudio del reporteador y lo envia al sub correspondiente para que realice el filtro
    ''' </summary>
    ''' <value>Recibe el id del modulo de estudio</value>
    ''' <returns>Retorna el id del estudio</returns>
    ''' <remarks></remarks>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal valor As Integer)
            ' The same order applies here: parameter first, then field. NeedDataSource reads the
            ' field through the property.
            InicializarEstudio(valor)
            _idEstudio = valor
        End Set
    End Property

    ''' <summary>
    ''' Sub que se encarga de hacer efectivo el valor asignado en el reporteador para el IdEstudio
    ''' </summary>
    ''' <param name="IdEstudio">Recibe el id del modulo de estudio</param>
    ''' <remarks></remarks>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

#Region " Propiedades "

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal valor As Integer)
            ' The same order applies: parameter first, then field. The findings query does not use
            ' the company id.
            InicializarEmpresa(valor)
            _idEmpresa = valor
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

#End Region

#Region " Metodos y funciones creados para las etiquetas de header o footer "

    ''' <summary>
    ''' Funcion que se encarga de traer el nombre del estudio
    ''' </summary>
    ''' <param name="idEstudio">Recibe el id del estudio</param>
    ''' <returns>Retorna el nombre del estudio</returns>
    ''' <remarks></remarks>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim nombre As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        nombre = servicio.CargarEstudio(idEstudio)
        ' Only the first study row is read. An id with no study raises an exception from the page
        ' header. Each header on each page loads the study again.
        Return nombre.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Funcion que se encarga de traer el nombre de la empresa asociada al estudio
    ''' </summary>
    ''' <param name="idEstudio">Recibe el id del estudio</param>
    ''' <returns>Retorna el nombre de la empresa</returns>
    ''' <remarks></remarks>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim nombre As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        nombre = servicio.CargarEstudio(idEstudio)

        ' This loads the same study as obtenerNombreEstudio through a separate call. Only
        ' nombreEmpresa is taken from the first row.
        Return nombre.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Pagina() As String

        ' These Public Shared functions are called by name from the designer's text box
        ' expressions, for example =Pagina() + PageNumber. Renaming one means editing the
        ' expression that uses it. The returned text follows the current resource culture.
        Return My.Resources.Idioma.Pagina

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Auditoria() As String

        Return My.Resources.Idioma.Auditoria

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NombreEmpresa() As String

        Return My.Resources.Idioma.NombreEmpresaShort

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Hallazgos() As String

        Return My.Resources.Idioma.Hallazgos

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Impacto() As String

        Return My.Resources.Idioma.Impacto

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Recomendaciones() As String

        Return My.Resources.Idioma.Recomendaciones

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Criticidad() As String

        Return My.Resources.Idioma.Criticidad

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SitioPrueba() As String

        Return My.Resources.Idioma.SitioPrueba

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CausasHallazgos() As String

        Return My.Resources.Idioma.CausasHallazgo

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReporteHallazgosdeAuditoria() As String

        ' The page title text box calls this by the function name, not by the resource key name.
        Return My.Resources.Idioma.HallazgoyrecomendacionesporSitio

    End Function


    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function id() As String

        ' The lowercase name is the one the group header expression =id() calls.
        Return My.Resources.Idioma.Id

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NoInformacion() As String

        Return My.Resources.Idioma.NoInformacion

    End Function

    ''' <summary>
    ''' Funcion que se encarga de traer el nombre del criticidad del hallazgo
    ''' </summary>
    ''' <param name="idPrioridad">Recibe por parametro el id de la prioridad</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CriticidadHallazgo(ByVal idPrioridad As Integer)
        Dim dao As New audDaoHallazgos
        Dim ds As DataSet

        ' The id is passed as text because the DAO takes a string key.
        ds = dao.ConsultarPrioridadCalificacionImpacto(CStr(idPrioridad))

        ' When no priority row matches, the criticality text box shows an empty string instead of
        ' failing. This runs once per finding, so each detail row makes its own query.
        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0).Item("descripcion")
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Funcion que se encarga de traer el nombre del sitio
    ''' </summary>
    ''' <param name="idSitio">Recibe por parametro el id del sitio</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NombreSitio(ByVal idSitio As Integer)
        Dim dao As New DaoSitio
        Dim ds As DataSet

        ds = dao.ConsultarSitioporIdSitioSeleccionado(idSitio)

        ' There is no empty-result branch, unlike CriticidadHallazgo. A site id with no row raises
        ' an exception while the group header for that site is rendered. This runs once per site
        ' group.
        Return ds.Tables(0).Rows(0).Item("nombresitio")

    End Function

#End Region

    'Evento donde se crea una nueva tabla que obtiene los datos directamente de la base de datos que son filtrados por los parametros que se
    'definieron en la pestaña de filtro del diseñador
    ''' <summary>
    ''' Sub que se encarga de crear una columna dentro de la tabla que se retorna de la base de datos con una cadena de texto con los datos 
    ''' filtrados por los parametros definidos en la pagina y mediante un foreach de concatenación se crea la columna llamada recomendaciones
    ''' con la información de cada una de las recomendaciones que estan asociadas al hallazgo de la tabla
    ''' </summary>
    ''' <param name="sender">Reporteador</param>
    ''' <param name="e">Evento de reporteador</param>
    ''' <remarks></remarks>
    Protected Sub HallazgosPruebasCumplimiento_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The table goes onto the processing instance passed as sender, not onto Me, so the
        ' definition's DataSource stays Nothing.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dsRecomendaciones As DataSet
        Dim dtRecomendaciones As DataTable
        Dim daoHallazgos As New audDaoHallazgos
        Dim daoRecomendaciones As New audDaoRecomendacionesHallazgos
        Dim ds As DataSet

        ' The filter uses the IdEtapa and IdEstudio properties (their backing fields), not the
        ' report parameter values. Callers must set the properties before rendering, or Nothing
        ' and 0 are sent.
        ds = daoHallazgos.ConsultarDatosHallazgos(IdEtapa, IdEstudio, "", "", "", "", "S", "")

        'Filtra cada uno de los registros para buscar con dicho id las recomendaciones que esten asociadas al id del hallazgo
        For Each linea As DataRow In ds.Tables(0).Rows
            ' One recommendations query runs per finding row. A finding with no recommendations
            ' keeps its column unchanged.
            dsRecomendaciones = daoRecomendaciones.ConsultarrecomendacionesHallazgos(CStr(linea("idHallazgo")), "")
            ' Numbering restarts at 1 for every finding, so the numbers are local to one finding's
            ' list.
            Dim i As Integer = 1
            'Con el consecutivo del for each el cual hace las veces de numerador, tomamos el registro de las recomendaciones y se hace la concatenación 
            'dentro de la columna donde guardarlos, y esto lo va hacer en una columna que se crea con el nombre de recomendaciones en donde se van
            'a tener el grupo de recomendaciones asociadas a ese hallazgo
            For Each linea2 As DataRow In dsRecomendaciones.Tables(0).Rows
                ' The row must already carry a recomendaciones column from
                ' ConsultarDatosHallazgos. It is written by name, not added here. Each entry is
                ' appended after whatever the column held, and each starts with a line break. For
                ' example, recommendations "A" and "B" add CRLF "1) A" CRLF "2) B".
                linea("recomendaciones") = linea("recomendaciones") & vbCrLf & i & ") " & linea2("detalle")
                i += 1
            Next
        Next

        ' The rows are merged into a new table named "Table" so that the name matches the
        ' DataMember set below. Renaming one requires renaming the other.
        dtRecomendaciones = New DataTable("Table")
        dtRecomendaciones.Merge(ds.Tables(0))

        ' The DataMember must equal the table name given above. Fields.recomendaciones in the
        ' detail section reads the column filled in the loop.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtRecomendaciones
    End Sub

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Modulo() As String

        Return My.Resources.Idioma.Modulo

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ModuloDato() As String

        ' This returns a fixed resource label, not data from the selected study.
        Return My.Resources.Idioma.ModuloAuditoria

    End Function

    ''' <summary>
    ''' Funcion que trae el valor(cadena de texto) de la multiidioma ingresando el campo identificador de la multiidioma
    ''' para esta consulta solo necesita el campo identificador
    ''' Se utiliza para voltear el campo identificador y tomar el valor correspondiente al idioma actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FechaReporte() As String

        Return My.Resources.Idioma.FechaReporte

    End Function

    ''' <summary>
    ''' Funcion que se encarga de buscar el nombre de la empresa configurada en el sistema
    ''' </summary>
    ''' <returns>Retorna el valor del nombre de la empresa al cual esta registrado el sistema</returns>
    ''' <remarks></remarks>
    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New ConfiguracionEmpresa.DaoEmpresa
        Dim ds As System.Data.DataSet

        ds = dao.LicenciaAdquirida()

        ' The first licence row supplies the company name, joined to the label with one space. An
        ' empty licence table raises an exception in the page footer on every page.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")

    End Function

End Class
