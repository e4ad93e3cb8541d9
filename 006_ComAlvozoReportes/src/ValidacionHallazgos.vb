' Builds the data for a Telerik report on the validations of one finding. Shared functions return
' localized label text from the Idioma resources, and they look up a priority description, a cargo
' or a funcionario by id. When Telerik raises NeedDataSource, the handler reads the IdHallazgo
' parameter and queries that finding's validations. It replaces each result code with localized
' text and binds the rows through a DataTable named "Table".
Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Data
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Partial Public Class ValidacionHallazgos
    Inherits Telerik.Reporting.Report

    Public Shared Function funcionario() As String
        Return My.Resources.Idioma.Funcionario
    End Function
    Public Shared Function validadoCon() As String
        Return My.Resources.Idioma.Validadocon
    End Function
    Public Shared Function FechaValidacion() As String
        Return My.Resources.Idioma.FechaValidacion
    End Function
    Public Shared Function ResultadoDelaValidacion() As String
        Return My.Resources.Idioma.resultadosValidacionHallazgo
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
    ''' <summary>
    ''' Returns the same resource string as ResultadoDelaValidacion.
    ''' </summary>
    Public Shared Function subReportevalidaciondelosHallazgos() As String
        Return My.Resources.Idioma.resultadosValidacionHallazgo
    End Function
    ''' <summary>
    ''' Returns the "descripcion" of the first row only, as an untyped Object, and fails if the
    ''' query returns no rows.
    ''' </summary>
    Public Shared Function cargarPrioridadRecomendacioHallazgo(ByVal idPrioridad As Integer)
        Dim ConsultaPrioridadRecomendacion As New audDaoHallazgos
        Dim Prioridad As DataSet = ConsultaPrioridadRecomendacion.ConsultarprioridadRecomendaciones(CStr(idPrioridad))
        Return Prioridad.Tables(0).Rows(0)("descripcion")
    End Function
    Public Shared Function obtenerCargo(ByVal idCargo As Integer)
        Dim CargoDao As New ConfiguracionEmpresa.DaoCargo
        Dim dscargo As LogicaNegocio.DsCargo = CargoDao.ConsultarCargoPoridCargo(idCargo)
        ' Joins id and name with a dash, so id 5 named "Auditor" gives "5-Auditor". The lookup
        ' must return at least one row.
        Return CStr(dscargo.TblCargo(0).idCargo) & "-" & dscargo.TblCargo(0).nombreCargo
    End Function
    Public Shared Function obtenerfuncionarios(ByVal idFuncionario As Integer)
        Dim funcionarioDao As New ConfiguracionEmpresa.DaoFuncionario
        Dim dsfuncionario As LogicaNegocio.DsFuncionario = funcionarioDao.ConsultarFuncionarioPoridFuncionario(idFuncionario)
        Return CStr(dsfuncionario.TblFuncionario(0).idFuncionario) & "-" & dsfuncionario.TblFuncionario(0).nombreFuncionario
    End Function
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Protected Sub ValidaciondelosHallazgos_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim contador As Integer

        ' The sender is the processing instance of the report, so the parameters and the binding
        ' below apply to this run only.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim idEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim idHallazgo As String = processingReport.Parameters("IdHallazgo").ToString()
        Dim validaciones As DataSet
        Dim ValidadoHallazgo As New audDaoValidacionHallazgo
        ' CInt fails unless the IdHallazgo parameter holds an integer.
        validaciones = ValidadoHallazgo.ConsultarvalidacionHallazgo(CInt(idHallazgo), "")
        For Each dataRow As DataRow In validaciones.Tables(0).Rows
            contador = 1
            ' Trim lets padded codes such as "NA  " match. Codes other than NA, ACO and ASO are
            ' left as stored. A DBNull value would make CStr fail.
            If Trim(CStr(dataRow("idResultadoValidacion"))) = "NA" Then
                dataRow("idResultadoValidacion") = My.Resources.Idioma.NoAceptado
                contador = contador + 1
            End If
            If Trim(CStr(dataRow("idResultadoValidacion"))) = "ACO" Then
                dataRow("idResultadoValidacion") = My.Resources.Idioma.Aceptadoconobservaciones
                contador = contador + 1
            End If
            If Trim(CStr(dataRow("idResultadoValidacion"))) = "ASO" Then
                dataRow("idResultadoValidacion") = My.Resources.Idioma.AceptadosinObservaciones
                contador = contador + 1
            End If

        Next
        ' Merge copies the schema and rows into a table named "Table", which is the name
        ' DataMember selects below.
        Dim dataTable = New DataTable("Table")
        dataTable.Merge(validaciones.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dataTable

    End Sub

End Class
