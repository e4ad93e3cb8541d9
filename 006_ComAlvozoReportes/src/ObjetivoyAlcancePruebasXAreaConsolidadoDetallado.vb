' Supplies the texts of the objective and scope section of the detailed consolidated-by-area
' report. The parameterless Shared functions return fixed resource strings, while the Objetivo
' overload reads the study's stored objective from the delivery-letter data and falls back to a
' resource text. At render time the NeedDataSource handler reads the report parameters, calls that
' overload and writes the result into TxtObjetivo.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Data

''' <summary>
''' Objetivo y alcance del informe consolidado por área detallado: el del ejecutivo, con el
''' encabezado detallado de amenazas (EjecutivooDetallado "D").
''' </summary>
Partial Public Class ObjetivoyAlcancePruebasXAreaConsolidadoDetallado
    Inherits Report
    Public Sub New()
        InitializeComponent()
    End Sub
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
    ''' Uses only the first row of the first returned table: a stored objetivoevaluacionCI wins,
    ''' while a DBNull there or no rows at all both give TextoObjetivoPruebasCumplimiento, a
    ''' different resource from the one the parameterless Objetivo returns.
    ''' </summary>
    Public Shared Function Objetivo(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdSitio As Integer, ByVal idEtapa As String, ByVal idArea As Integer, ByVal NivelInforme As String) As String
        Dim objdaoCartaAudIntegral As New audDaoCartaAuditoria()
        Dim ds As DataSet = objdaoCartaAudIntegral.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, IdSitio, idArea, NivelInforme, "")
        Dim ObjetivoPrueba As String = ""
        If ds.Tables(0).Rows.Count > 0 Then

            If (Not IsDBNull(ds.Tables(0).Rows(0)("objetivoevaluacionCI"))) Then
                ObjetivoPrueba = CStr(ds.Tables(0).Rows(0)("objetivoevaluacionCI"))
            Else
                ObjetivoPrueba = My.Resources.Idioma.TextoObjetivoPruebasCumplimiento

            End If
        Else
            ObjetivoPrueba = My.Resources.Idioma.TextoObjetivoPruebasCumplimiento
        End If
        Return ObjetivoPrueba

    End Function

    Protected Sub ObjetivoyAlcancePruebasXAreaConsolidadoDetallado_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String
        Dim idEmpresa As String
        Dim IdEtapa As String
        Dim idSitioSeleccionado As String
        Dim idEstudioArea As String
        IdEstudio = processingReport.Parameters("IdEstudio").ToString()
        idEmpresa = processingReport.Parameters("IdEmpresa").ToString()
        IdEtapa = processingReport.Parameters("IdEtapa").ToString()
        idSitioSeleccionado = processingReport.Parameters("IdSitioSeleccionado").ToString()
        idEstudioArea = processingReport.Parameters("IdEstudioArea").ToString()

        ' Parameters arrive as text and are turned into numbers with CInt, so a non-numeric
        ' IdEstudio, IdEmpresa, IdSitioSeleccionado or IdEstudioArea raises InvalidCastException;
        ' the report level is always sent as "AS", whatever NivelInforme holds.
        TxtObjetivo.Value = Objetivo(CInt(idEmpresa), CInt(IdEstudio), CInt(idSitioSeleccionado), IdEtapa, CInt(idEstudioArea), "AS")

    End Sub
End Class
