' Fills a Telerik report section with the objective and scope texts for compliance tests at
' site-and-threat level. The parameterless shared functions return localized resource strings. The
' objective overload that takes identifiers looks up a captured objective through the data-access
' layer and falls back to a default resource text. When the report needs data, the handler reads
' its parameters and writes that objective into TxtObjetivo with the level fixed to "SA".
Imports System.Data.OleDb
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Data
Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Partial Public Class ObjetivoyAlcancePruebasXSitioAmenaza

    Public Sub New()
        MyBase.New()

        'This call is required by the Telerik Reporting Designer.
        InitializeComponent()

    End Sub




    ''' <summary>
    ''' Shared and without parameters, so these return the same localized resource text on every
    ''' call and need no report instance.
    ''' </summary>
    Public Shared Function Objetivo() As String

        Return My.Resources.Idioma.ObjetivoPruebaCumplimiento

    End Function
    Public Shared Function AlcancePruebas() As String

        Return My.Resources.Idioma.AlcancePrueba

    End Function
    Public Shared Function TextoAlcance() As String

        Return My.Resources.Idioma.AlcancePCXSitioAmenaza

    End Function


    ''' <summary>
    ''' Only the first row of the first table is read. If that table is empty, or its
    ''' objetivoevaluacionCI is DBNull, the default TextoObjetivoPruebasCumplimiento is returned
    ''' instead.
    ''' </summary>
    Public Shared Function Objetivo(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdSitio As Integer, _
                                           ByVal idEtapa As String, ByVal idArea As Integer, ByVal NivelInforme As String) As String

        Dim objCartaEntregaDAO As New AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria

        Dim DsObjetivo As DataSet = objCartaEntregaDAO.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, IdSitio, idArea, NivelInforme, "")

        Dim objetivoStr As String = ""


        '  Valida si se ha capturado el Texto.
        If DsObjetivo.Tables(0).Rows.Count > 0 Then
            ' The DBNull check is needed because CStr on DBNull.Value throws an
            ' InvalidCastException.
            If Not IsDBNull(DsObjetivo.Tables(0).Rows(0)("objetivoevaluacionCI")) Then
                objetivoStr = CStr(DsObjetivo.Tables(0).Rows(0)("objetivoevaluacionCI"))

            Else
                objetivoStr = My.Resources.Idioma.TextoObjetivoPruebasCumplimiento
            End If

        Else
            objetivoStr = My.Resources.Idioma.TextoObjetivoPruebasCumplimiento
        End If
        Return objetivoStr
    End Function


    Protected Sub ObjetivoyAlcancePruebasXSitioAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource

        ' The sender is the runtime processing report, so parameter values come from this run and
        ' not from the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String
        Dim IdEstudio As String
        Dim IdEtapa As String
        Dim IdSitioSelect As String
        Dim NumEstudioArea As String

        IdEstudio = processingReport.Parameters("IdEstudio").ToString
        IdEmpresa = processingReport.Parameters("IdEmpresa").ToString
        IdEtapa = processingReport.Parameters("IdEtapa").ToString
        IdSitioSelect = processingReport.Parameters("IdSitioSeleccionado").ToString
        NumEstudioArea = processingReport.Parameters("IdEstudioArea").ToString

        ' CInt throws if any of the four numeric parameters holds non-numeric text. IdEtapa is
        ' passed as text without conversion.
        TxtObjetivo.Value = Objetivo(CInt(IdEmpresa), CInt(IdEstudio), CInt(IdSitioSelect), IdEtapa, CInt(NumEstudioArea), "SA")

    End Sub

End Class
