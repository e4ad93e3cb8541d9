Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class ReporteLocalizacionAmenazasEscenariosCategorias
    Inherits Telerik.Reporting.Report

    Dim _idEmpresa As Integer

    Dim _idEstudio As Integer

    ''' <summary>
    ''' Leaving DataSource as Nothing makes Telerik raise NeedDataSource, which supplies the data at
    ''' render time.
    ''' </summary>
    Public Sub New()
        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Propiedad para obtener el Id de empresa
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written first because the header expressions read
            ' Parameters.IdEmpresa, not the field.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Método que actualiza el valor el parámetro Id de empresa
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Función que trae el nombre de la empresa según el id relacionado
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim srvConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = srvConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        ' Indexing row 0 throws if no company matches IdEmpresa.
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Funcion que trae en Numeral LENG.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' Funcion que trae en Numeral LENG.
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Funcion que trae en Numeral LENG.
    ''' </summary>
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function
    ''' <summary>
    ''' Funcion que trae el idioma de la Auditoria.
    ''' </summary>
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Funcion que trae el idioma del Modulo
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    ''' <summary>
    ''' Funcion que trae el idioma del ModuloDato
    ''' </summary>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    ''' <summary>
    ''' Propiedad para obtener el Id de estudio
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The header expression for the study name reads Parameters.IdEstudio, so the
            ' parameter is updated along with the field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Método que actualiza el valor el parámetro Id de estudio
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Función que trae el nombre del estudio según el id relacionado
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim srvSistemaGestionEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = srvSistemaGestionEtapaUno.CargarEstudio(IdEstudio)
        ' Indexing row 0 throws if no study matches IdEstudio.
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Funcion que trae en Numeral LENG.
    ''' </summary>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Funcion que trae en Numeral LENG.
    ''' </summary>
    Public Shared Function ReporteLocalizacionAmenazasEscenariosVsCategorias() As String
        Return My.Resources.Idioma.ReporteLocalizacionAmenazasEscenariosVsCategorias
    End Function

    Private _columnasCategoria As New System.Collections.Generic.List(Of Telerik.Reporting.ReportItemBase)

    ''' <summary>
    ''' The table is built here because its columns depend on the critical categories of the study.
    ''' There are three fixed scenario columns plus one text column per category, filled once per
    ''' scenario that passes from stage three onward.
    ''' </summary>
    Private Sub ReportePerfilDeRiesgoResidualPorCategoríaDeRiesgo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim srvSistemaGestionRiesgosEtapaDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim srvSistemaGestionRiesgosEtapaTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)

        ' OBTENER CATEGORIAS DEL ESTUDIO
        Dim dsCategorias As DsEstudioCategoria = srvSistemaGestionRiesgosEtapaDos.ConsultarCategoriasCriticasPorEstudio(IdEstudio)

        ' OBTENER LOS ESCENARIOS QUE SIGUEN A ETAPA 3
        Dim dsEscenarios As DsEstudioEscenario = srvSistemaGestionRiesgosEtapaTres.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(IdEstudio)

        ' CREAR TABLA
        Dim tblTemporal = New DataTable()
        Dim dctTipoNumero = System.Type.GetType("System.Int32")
        Dim dctTipoTexto = System.Type.GetType("System.String")
        tblTemporal.Columns.Add("idEstudioEscenario", dctTipoNumero)
        tblTemporal.Columns.Add("idEscenario", dctTipoTexto)
        tblTemporal.Columns.Add("descripcionEscenario", dctTipoTexto)


        ' AGREGAR COLUMNAS
        For Each columnaPrevia As Telerik.Reporting.ReportItemBase In _columnasCategoria
            Me.ReportHeaderSection1.Items.Remove(columnaPrevia)
            Me.DetailSection1.Items.Remove(columnaPrevia)
        Next
        _columnasCategoria.Clear()
        Dim idxColumna As Integer = 0
        For Each unaColumna As DsEstudioCategoria.TblEstudioCategoriaRow In dsCategorias.TblEstudioCategoria
            ' Column names are keyed by idCategoriaRiesgo, so a category repeated in dsCategorias
            ' would make Columns.Add throw DuplicateNameException.
            tblTemporal.Columns.Add("categoria" & unaColumna.idCategoriaRiesgo, dctTipoTexto)

            ' ENCABEZADO
            Dim txtNombreCategoria As New Telerik.Reporting.TextBox()
            Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtNombreCategoria})
            _columnasCategoria.Add(txtNombreCategoria)
            ' Each category column is 2.2327 cm wide and starts 6.9076 cm from the left. For
            ' example, idxColumna 0 starts at 6.9076 cm and idxColumna 2 at 11.3730 cm. Header and
            ' body boxes use the same formula, so they line up.
            txtNombreCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.407607078552246 + 2.232703685760498 * idxColumna + 0.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.3095238208770752, Telerik.Reporting.Drawing.UnitType.Cm))
            txtNombreCategoria.Name = "txtNombreCategoria" & idxColumna
            txtNombreCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.2327036857604981, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
            ' This reads the same row as unaColumna, because idxColumna counts the loop
            ' iterations.
            txtNombreCategoria.Value = dsCategorias.TblEstudioCategoria(idxColumna).descripcionCategoria
            txtNombreCategoria.Style.Font.Bold = True

            ' CUERPO
            Dim txtCA As New Telerik.Reporting.TextBox()
            Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtCA})
            _columnasCategoria.Add(txtCA)
            txtCA.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.407607078552246 + 2.232703685760498 * idxColumna + 0.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, Telerik.Reporting.Drawing.UnitType.Cm))
            txtCA.Name = "txtCategoria" & idxColumna
            txtCA.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.2327036857604981, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
            ' The field name must match the column name built above, "categoria" plus
            ' idCategoriaRiesgo.
            txtCA.Value = "=Fields.categoria" & unaColumna.idCategoriaRiesgo
            txtCA.Style.BorderStyle.Default = Telerik.Reporting.Drawing.BorderType.Solid

            ' Both the header and body positions read idxColumna, so it must only advance after
            ' both boxes are placed.
            idxColumna += 1
        Next

        Dim lista As String
        ' RECORRER CADA PELIGRO DEL ESTUDIO ESCENARIO Y LLENAR EL DATASET
        For Each unEscenario As DsEstudioEscenario.TblEstudioEscenarioRow In dsEscenarios.TblEstudioEscenario
            Dim filaEscenario As DataRow = tblTemporal.NewRow
            filaEscenario("idEstudioEscenario") = unEscenario.idEstudioEscenario
            filaEscenario("idEscenario") = unEscenario.idEscenario
            filaEscenario("descripcionEscenario") = unEscenario.descripcionEscenario

            ' UNIR ARREGLOS
            For idxFilaTabla = 3 To tblTemporal.Columns.Count - 1
                ' Category columns start at index 3, after the three fixed scenario columns, and
                ' were added in the same order as dsCategorias rows, so idxFilaTabla - 3 picks the
                ' matching category. Adding a fixed column before the category loop would shift
                ' every pair. filaEscenario(0) is idEstudioEscenario.
                Dim dsAmenazasEnCategoria As DsEscenarioCategoria = srvSistemaGestionRiesgosEtapaTres.ConsultarAmenazasEnEscenarioAndCategoria(filaEscenario(0), dsCategorias.TblEstudioCategoria(idxFilaTabla - 3).idEstudioCategoria)
                lista = ""
                For Each unPeligroEnCategoria As DsEscenarioCategoria.TblEscenarioCategoriaRow In dsAmenazasEnCategoria.TblEscenarioCategoria
                    'aqui debe ir solo la id por zona
                    lista = lista & " - " & unPeligroEnCategoria.idAmenaza
                Next
                filaEscenario(tblTemporal.Columns(idxFilaTabla)) = lista
            Next

            tblTemporal.Rows.Add(filaEscenario)

        Next

        ' CARGAR FUENTE DE DATOS
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim data = New DataTable("Table")
        data.Merge(tblTemporal)
        processingReport.DataMember = "Table"
        processingReport.DataSource = data

    End Sub

    ''' <summary>
    ''' Función que obtine la licencia de la empresa
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function Licencia() As String

        Dim lisconfiguracionEmpresa As IConfiguracionEmpresa
        lisconfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New DaoEmpresa
        Dim datos As DataSet = daoEmpresa.LicenciaAdquirida()

        ' The license holder is read from the first row of the first table returned.
        Return My.Resources.Idioma.Licencia & " " & datos.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
