' Builds a Telerik report listing the controls that satisfy control objectives for one study.
' Setting IdEmpresa or IdEstudio stores the value and also writes it into the report parameter of
' the same name. When the report is processed, the NeedDataSource handler loads the rows for the
' stored IdEstudio, so IdEstudio must be set before rendering. The shared functions return
' captions from the Idioma resources, or look up a company or study name by id.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos


Partial Public Class ReporteControlesQueSatisfacenObjetivosDeControl
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Leaving DataSource as Nothing is what makes Telerik raise NeedDataSource at processing
        ' time, where the data is actually loaded.
        Me.DataSource = Nothing
    End Sub
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(value As Integer)
            ' The report parameter is written before the field. This expects the report to define
            ' a parameter named IdEmpresa.
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' With no As clause, this returns Object. It reads row 0 of TblEmpresa, so an id with no
    ''' matching company fails at the index instead of returning an empty name.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(value As Integer)
            ' Keeps the IdEstudio report parameter in step with the field that NeedDataSource
            ' reads.
            InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function NombreEmpresa() As String

        Return My.Resources.Idioma.NombreEmpresaShort()
    End Function

    Public Shared Function NombreEstudio() As String

        Return My.Resources.Idioma.NombreEstudio()
    End Function

    Public Shared Function NombreEstudioCompleto() As String

        Return My.Resources.Idioma.NombreEstudioCompleto()
    End Function

    Public Shared Function ProteccionExistente() As String

        Return My.Resources.Idioma.ProteccionExistente()
    End Function

    Public Shared Function RiesgoResidual() As String

        Return My.Resources.Idioma.RiesgoResidual()
    End Function
    ''' <summary>
    ''' Returns the name from the first TblEstudio row for the id and fails if no row comes back.
    ''' obtenerNombreEstudio below follows the same steps.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicio.CargarEstudio(IdEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function ReporteControlesQueSatisfacenObjetivosDeControl() As String

        Return My.Resources.Idioma.ReporteControlesQueSatisfacenObjetivosDeControl()
    End Function

    Public Shared Function Tipo() As String

        Return My.Resources.Idioma.Tipo()
    End Function

    Public Shared Function Clase() As String

        Return My.Resources.Idioma.Clase()
    End Function

    Public Shared Function Efectividad() As String

        Return My.Resources.Idioma.Efectividad()
    End Function

    Private Sub ReporteControlesQueSatisfacenObjetivosDeControl_NeedDataSource(sender As Object, e As EventArgs) Handles Me.NeedDataSource
        Dim servicio As IDaoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        ' sender is the processing instance of the report. Binding it instead of Me keeps the
        ' definition's DataSource as Nothing, so the event can fire again on later renders.
        Dim reportObject As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dataBase As AccesoDatos.IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim table As New DataTable("Table")
        ' Merge copies the first table of the returned DataSet into a new table named "Table",
        ' which must match the DataMember set next.
        table.Merge(servicio.ReporteControlesQueSatisfacenObjetivosDeControl(Me.IdEstudio).Tables(0))
        reportObject.DataMember = "Table"
        reportObject.DataSource = table
    End Sub


    Public Shared Function ObjetivoControl() As String

        ' The ObjetivoControl caption comes from the Objetivo resource, not from a resource of the
        ' same name.
        Return My.Resources.Idioma.Objetivo()
    End Function

    Public Shared Function Control() As String

        Return My.Resources.Idioma.Control()
    End Function

    Public Shared Function Auditoria() As String

        Return My.Resources.Idioma.Auditoria()
    End Function
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function Modulo() As String

        Return My.Resources.Idioma.Modulo()
    End Function

    Public Shared Function ModuloDato() As String

        ' The ModuloDato caption comes from the ModuloAuditoria resource.
        Return My.Resources.Idioma.ModuloAuditoria()
    End Function

    Public Shared Function FechaReporte() As String

        Return My.Resources.Idioma.FechaReporte()
    End Function

    Public Shared Function Licencia() As String

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ' The licence data is read from DaoEmpresa directly, not through the IConfiguracionEmpresa
        ' service.
        Dim empresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = empresa.LicenciaAdquirida()
        ' Joins the Licencia caption, a space and the nombreEmpresa column of the first licence
        ' row. It requires at least one row in the first table.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
