Imports Com.Alvozo.Reportes.My.Resources
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Portada de los informes de pruebas de cumplimiento (etapa 6): estudio, empresa, nivel del
''' informe y, según el nivel, el sitio (SA) o el área (AS) del informe.
''' </summary>
Partial Public Class PortadaInformesAuditoriaE6
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Telerik raises NeedDataSource only for a report whose DataSource is unset. Clearing it
        ' here lets PortadaInformesAuditoriaE6_NeedDataSource supply the rows when the report is
        ' processed.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Loads the company through the service locator and returns the name from the first TblEmpresa
    ''' row. An id that loads no rows makes TblEmpresa(0) raise an exception instead of returning a
    ''' name.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim config As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        config = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa
        dsEmpresa = config.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Follows the same pattern as NombreEmpresaActual, but the study comes from the stage-one risk
    ''' management service and only the first TblEstudio row is read.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim dsEstudio As LogicaNegocio.DsEstudio
        Dim empresa As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = empresa.CargarEstudio(IdEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' "E" da el título del informe ejecutivo; cualquier otro valor, el del detallado.
    ''' </summary>
    Public Shared Function InformeDetallado(ByVal EjecutivooDetallado As String) As String
        ' Only the exact text E selects the executive title. Nothing, an empty string or any other
        ' code yields the detailed one.
        If EjecutivooDetallado = "E" Then
            Return Idioma.InformeEjecutivoPruebasCumplimiento
        End If
        Return Idioma.InfDetalladoAuditoriaE6
    End Function

    ''' <summary>
    ''' Maps the level code to its localized caption. A code outside the listed cases, or Nothing,
    ''' returns the initial value of Nivel.
    ''' </summary>
    Public Shared Function InformeNivel(ByVal IdNivel As String) As String
        Dim Nivel = ""
        Select Case IdNivel
            Case "SA"
                Nivel = Idioma.NivelInformeSA
            Case "AS"
                Nivel = Idioma.NivelInformeAS
            Case "AC"
                Nivel = Idioma.NivelInformeAC
            Case "EC"
                Nivel = Idioma.NivelInformeAC
        End Select
        Return Nivel
    End Function

    ''' <summary>
    ''' Solo los niveles SA y AS traen datos: el sitio o el área del informe.
    ''' </summary>
    Private Sub PortadaInformesAuditoriaE6_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report. Parameters are read from it and
        ' data is bound to it rather than to Me, which only holds the definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Only IdEstudio is converted to Integer, and a non-numeric value makes CInt raise an
        ' exception. The other ids reach the DAOs as text.
        Dim IdEstudio As Integer = CInt(processingReport.Parameters("IdEstudio").ToString())
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString()
        Dim IdSitio As String = processingReport.Parameters("IdSitio").ToString()
        Dim IdArea As String = processingReport.Parameters("IdArea").ToString()
        Dim IdNivel As String = processingReport.Parameters("IdNivel").ToString()

        ' DSconsulta stays Nothing for every level other than SA and AS, and the report is then
        ' left without data.
        Dim DSconsulta As DataSet = Nothing
        Select Case IdNivel
            Case "SA"
                Dim DaoSit As New audEjecutarAuditoria.DaoSitio
                DSconsulta = DaoSit.ConsultarSitioSeleccionadoCheckListPorSitio(IdEstudio, IdEtapa, IdSitio)
            Case "AS"
                Dim dao As New audEtapaSiete.audDaoInformeAuditoria
                DSconsulta = dao.ConsultarAreasParaInforme(IdEstudio, IdArea)
        End Select

        If DSconsulta IsNot Nothing Then
            ' Merging the first result table into a new table named Table copies its columns and
            ' rows. The bound table then carries the name that DataMember points at, whatever name
            ' the DAO gave its own table.
            Dim MyData As DataTable = New DataTable("Table")
            MyData.Merge(DSconsulta.Tables(0))
            processingReport.DataMember = "Table"
            processingReport.DataSource = MyData
        End If
    End Sub

End Class
