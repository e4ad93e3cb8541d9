Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

''' <summary>
''' Tabla de contenido del informe detallado de control interno: la del ejecutivo más la situación
''' de la protección existente por escenario, que solo trae el detallado.
''' </summary>
Partial Public Class TablaContenidoCIDetallado
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Shared Function TituloTablaContenido() As String
        Return My.Resources.Idioma.TabladeContenido
    End Function

    Public Shared Function ItemUnoTC() As String
        Return My.Resources.Idioma.objetivoTablaCIDetallado
    End Function

    Public Shared Function ItemDosTC() As String
        Return My.Resources.Idioma.alcanceTablaCIDetallado
    End Function

    Public Shared Function ItemTresTC() As String
        Return My.Resources.Idioma.resultadosTablaCIDetallado
    End Function

    Public Shared Function ItemCuatroTC() As String
        Return My.Resources.Idioma.SituacionPEporERdetalladoCI
    End Function

    Public Shared Function ItemCincoTC() As String
        Return My.Resources.Idioma.HallazgosyrecomendacionesCI
    End Function

End Class
