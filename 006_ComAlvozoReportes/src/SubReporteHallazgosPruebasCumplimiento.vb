' Supplies the data and labels for a Telerik subreport that lists compliance-test findings for one
' study, stage and selected site. Callers set the Id properties, and each setter copies its value
' into the report parameter of the same name. When the report renders, NeedDataSource reads those
' parameters back from the processing report. It queries the findings, appends each finding's
' numbered recommendations into its row, binds a copy of the table and fills the header text boxes
' from the shared resource-label functions. If there are no findings, the same set of text boxes
' and the detail section are hidden instead.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class SubReporteHallazgosPruebasCumplimiento

    ''' <summary>
    ''' Backing fields for the public properties. The data query reads the report parameters rather
    ''' than these fields, so a field changed without its setter has no effect on the report output.
    ''' </summary>
    Private _idEtapa As String
    Private _idHallazgo As Integer
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _idSitioSeleccionado As String


    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' makes the handler below the single place where data gets bound.
        DataSource = Nothing

    End Sub

    ''' <summary>
    ''' Each setter pushes the value into the report parameter first and stores the field second.
    ''' The pattern is identical for every Id property in this class.
    ''' </summary>
    Public Property IdEtapa() As String


        Get
            Return Me._idEtapa
        End Get
        Set(ByVal value As String)

            InicializarEtapa((value))
            Me._idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub


    Public Property IdHallazgo() As Integer


        Get
            Return Me._idHallazgo
        End Get
        Set(ByVal value As Integer)

            InicializarHallazgo((value))
            Me._idHallazgo = value
        End Set
    End Property

    Protected Sub InicializarHallazgo(ByVal IdHallazgo As Integer)
        Me.ReportParameters("IdHallazgo").Value = IdHallazgo
    End Sub

    Public Property IdEstudio() As Integer

        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)

            InicializarEstudio((value))
            Me._idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)

            InicializarEmpresa((value))
            Me._idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Property IdSitioSeleccionado() As String
        Get
            Return Me._idSitioSeleccionado
        End Get
        Set(ByVal value As String)
            InicializarSitio((value))
            Me._idSitioSeleccionado = value
        End Set
    End Property

    Protected Sub InicializarSitio(ByVal IdSitioSeleccionado As String)
        Me.ReportParameters("IdSitioSeleccionado").Value = IdSitioSeleccionado
    End Sub

    ''' <summary>
    ''' Resolves the stage-one service through the service locator and returns the study name from
    ''' the first row of the loaded study. There is no row check, so an unknown id fails at index 0.
    ''' Without a declared return type, the function returns Object.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim dt As DsEstudio
        Dim configuracion As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = CType(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        dt = configuracion.CargarEstudio(idEstudio)
        Return dt.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Loads the study by its id, not by a company id, and returns the company name stored on that
    ''' study's first row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim dt As DsEstudio
        Dim configuracion As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = CType(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        dt = configuracion.CargarEstudio(idEstudio)
        Return dt.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Resource-backed label functions: each returns a localized string from the Idioma resources
    ''' for use in headers or report expressions.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function Hallazgos() As String
        Return My.Resources.Idioma.Hallazgos
    End Function


    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.Impacto
    End Function

    Public Shared Function Recomendaciones() As String
        Return My.Resources.Idioma.Recomendaciones
    End Function


    Public Shared Function Criticidad() As String
        Return My.Resources.Idioma.Criticidad
    End Function


    Public Shared Function SitioPrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function

    Public Shared Function CausasHallazgos() As String
        Return My.Resources.Idioma.CausasHallazgo
    End Function

    Public Shared Function ReporteHallazgosdeAuditoria() As String
        Return My.Resources.Idioma.ReporteHallazgosResumido
    End Function

    Public Shared Function id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    Public Shared Function HallazgosporSitio() As String
        Return My.Resources.Idioma.HallazgosyRecomendacionesxSitio
    End Function


    ''' <summary>
    ''' The priority id is converted to a string for the DAO. The function returns the first row's
    ''' description, or an empty string when no row matches. It is the function that the criticality
    ''' expression calls for each detail row.
    ''' </summary>
    Public Shared Function CriticidadHallazgo(ByVal idPrioridad As Integer)
        Dim dao As New audEjecutarAuditoria.audDaoHallazgos
        Dim ds As DataSet

        ds = dao.ConsultarPrioridadCalificacionImpacto(CStr(idPrioridad))

        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0)("descripcion")
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Returns an empty string when the selected-site query finds no row, so it never fails on an
    ''' empty result.
    ''' </summary>
    Public Shared Function CargarSitioPrueba(ByVal idSitioSeleccionado As Integer)
        Dim dao As New audEjecutarAuditoria.DaoSitio
        Dim ds As DataSet

        ds = dao.ConsultarSitioporIdSitioSeleccionado(idSitioSeleccionado)

        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0)("nombresitio")
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Runs the same query as CargarSitioPrueba but reads row 0 without checking the count, so an
    ''' empty result raises an exception instead of returning an empty string.
    ''' </summary>
    Public Shared Function NombreSitio(ByVal idSitio As Integer)
        Dim dao As New audEjecutarAuditoria.DaoSitio
        Dim ds As DataSet

        ds = dao.ConsultarSitioporIdSitioSeleccionado(idSitio)
        Return ds.Tables(0).Rows(0)("nombresitio")
    End Function


    Protected Sub SubReporteHallazgosPruebasCumplimiento_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report. Parameters must be read from it,
        ' and data must be bound to it, not to this definition object.
        Dim processingReport As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)

        Dim dao As New audEjecutarAuditoria.audDaoHallazgos
        Dim RecomdaoHallazgos As New audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim dsHallazgos As DataSet
        Dim dsRecomdaoHallazgos As DataSet
        Dim IdEstudio As String
        Dim IdEtapa As String

        IdEstudio = processingReport.Parameters("IdEstudio").ToString
        IdEtapa = processingReport.Parameters("IdEtapa").ToString

        Dim idSitio As String = processingReport.Parameters("IdSitioSeleccionado").ToString
        ' The study id must hold an integer value, or CInt throws. The empty strings leave the
        ' other filters blank, and "SI" is passed through as given.
        dsHallazgos = dao.ConsultarDatosHallazgos(IdEtapa, CInt(IdEstudio), "", "", idSitio, "", "", "SI")

        If dsHallazgos.Tables(0).Rows.Count > 0 Then

            For Each dr As DataRow In dsHallazgos.Tables(0).Rows
                ' Issues one recommendation query per finding, so the number of database calls
                ' grows with the number of findings.
                dsRecomdaoHallazgos = RecomdaoHallazgos.ConsultarrecomendacionesHallazgos(CStr(dr.Item("idHallazgo")), "")
                ' The counter is reset for each finding, so every finding's recommendations are
                ' numbered from 1.
                Dim contador As Integer = 1

                For Each detRecomendaciones As DataRow In dsRecomdaoHallazgos.Tables(0).Rows
                    ' Example: with an existing value "A" and details "x" then "y", the column
                    ' becomes "A", line break, "1) x", line break, "2) y". The change is made in
                    ' memory on the finding row before the table is copied.
                    dr.Item("recomendaciones") = dr.Item("recomendaciones") & vbCrLf & contador & ") " & detRecomendaciones.Item("detalle")
                    contador = contador + 1
                Next
            Next


            ' The rows are merged into a new table named "Table" so that its name matches the
            ' DataMember set next.
            Dim MyTable As DataTable = New DataTable("Table")
            MyTable.Merge(dsHallazgos.Tables(0))
            processingReport.DataMember = "Table"
            processingReport.DataSource = MyTable

            TxtTitMayor.Value = "b) " & HallazgosporSitio()
            ' Site name comes from the first row only. This textbox holds a fixed value, so every
            ' detail row shows the same text. Criticality is evaluated for each row.
            TxtNombreSitio.Value = CStr(CargarSitioPrueba(CInt(dsHallazgos.Tables(0).Rows(0).Item("idSitioSeleccionado"))))
            ' This is an expression string, not a literal. Telerik evaluates it per row, calling
            ' CriticidadHallazgo with that row's idImpacto value.
            TxrCriticidad.Value = "=CriticidadHallazgo(CInt(Fields.idImpacto))"
            TxtTitSitio.Value = SitioPrueba()
            TxtTitHallazgo.Value = Hallazgos()
            TxtTitImpacto.Value = Impacto()
            TxtTitRecomendaciones.Value = Recomendaciones()

            'visible
            TxtTitSitio.Visible = True
            TxtTitRecomendaciones.Visible = True


            ' This visibility list mirrors the one in the Else branch, so a text box added to one
            ' list must also be added to the other.
            TextBox11.Visible = True
            TextBox14.Visible = True
            TxtNombreSitio.Visible = True
            TextBox20.Visible = True
            TextBox21.Visible = True
            TxrCriticidad.Visible = True
            TextBox23.Visible = True
            TextBox24.Visible = True
            TxtTitMayor.Visible = True
            TxtTitId.Visible = True
            TextBox7.Visible = True
            TxtTitHallazgo.Visible = True
            TxtTitImpacto.Visible = True

            DetailSection1.Visible = True


        Else
            ' With no findings, the titles, field boxes and detail section are all hidden, so the
            ' subreport shows no empty headings.
            TxtTitSitio.Visible = False
            TxtTitRecomendaciones.Visible = False


            TextBox11.Visible = False
            TextBox14.Visible = False
            TxtNombreSitio.Visible = False
            TextBox20.Visible = False
            TextBox21.Visible = False
            TxrCriticidad.Visible = False
            TextBox23.Visible = False
            TextBox24.Visible = False
            TxtTitMayor.Visible = False
            TxtTitId.Visible = False
            TextBox7.Visible = False
            TxtTitHallazgo.Visible = False
            TxtTitImpacto.Visible = False


            DetailSection1.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' More resource-backed labels, used for the page header and footer text.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Obtiene el nombre de la empresa que adquirio el paquete
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim empresaDao As LogicaNegocio.Configuracion.IConfiguracionEmpresa = _
            CType(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        ' Reads the licensed company from the first row that DaoEmpresa returns, and fails if no
        ' row exists.
        Dim daoEmpresa As New DaoEmpresa
        Dim emp As DataSet = daoEmpresa.LicenciaAdquirida()
        ' Joins the localized "licence" label and the company name with a single space.
        Return CStr(My.Resources.Idioma.Licencia & " " & emp.Tables(0).Rows(0).Item("nombreEmpresa"))

    End Function
End Class
