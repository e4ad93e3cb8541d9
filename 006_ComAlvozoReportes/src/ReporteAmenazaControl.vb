Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Controles relacionados con cada amenaza de la empresa.
''' </summary>
Partial Public Class ReporteAmenazaControl
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Leaving DataSource unset lets NeedDataSource fire, and
        ' ReporteAmenazaControl_NeedDataSource builds the rows there.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Writes the IdEmpresa report parameter before storing the field, because the handler
            ' reads the company only from the processing report's parameters.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Shared user functions for report expressions. They return the localized title and the
    ''' captions for the two columns.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteAmenazaControl
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function Control() As String
        Return My.Resources.Idioma.Control
    End Function

    Private Sub ReporteAmenazaControl_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()

        ' The company's threats and its full control list are each fetched once. Only the
        ' threat-to-control relation is then queried again for every threat.
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim amenazas As DsAmenaza = servicio.ConsultarAmenazas(CInt(IdEmpresa))
        Dim controles As DsControl = servicio.ConsultarControlesPorEmpresa(CInt(IdEmpresa))

        Dim ds As New DataSet
        ' relacion is assembled by hand with two text columns, holding one row per threat-control
        ' pair that is found.
        Dim relacion As DataTable = ds.Tables.Add("Table")
        relacion.Columns.Add("descripcionAmenaza", GetType(String))
        relacion.Columns.Add("descripcionControl", GetType(String))
        For Each amenaza As DsAmenaza.TblAmenazaRow In amenazas.TblAmenaza
            ' The service is called once for each threat. Each related idControl is then looked up
            ' in the company's control list with a DataTable.Select filter expression. For
            ' example, threat A related to controls 4 and 9, with only 4 in the loaded list,
            ' yields the single row (A, description of 4).
            For Each fila As DsAmenazaControl.TblAmenazaControlRow In servicio.ConsultarRelacionAmenazaControl(amenaza.idAmenaza).TblAmenazaControl
                For Each control As DsControl.TblControlRow In controles.TblControl.Select("idControl = " & fila.idControl)
                    relacion.Rows.Add(amenaza.descripcionAmenaza, control.descripcionControl)
                Next
            Next
        Next

        ' The assembled table is copied into a fresh table named Table, and that copy is what the
        ' report binds to.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
