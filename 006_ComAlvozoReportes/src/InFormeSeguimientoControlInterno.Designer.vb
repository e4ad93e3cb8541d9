Partial Class InFormeSeguimientoControlInterno
    Inherits Telerik.Reporting.Report

    'NOTE: The following procedure is required by the telerik Reporting Designer
    'It can be modified using the telerik Reporting Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter5 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter8 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter10 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter9 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter6 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter7 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter11 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.SubReport11 = New Telerik.Reporting.SubReport()
        Me.CartaEntrega1 = New Com.Alvozo.Reportes.CartaEntrega()
        Me.SubReport2 = New Telerik.Reporting.SubReport()
        Me.PortadaInformesAuditoriaE81 = New Com.Alvozo.Reportes.PortadaInformesAuditoriaE8()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.TablaContenidoE81 = New Com.Alvozo.Reportes.TablaContenidoE8()
        Me.SubReport3 = New Telerik.Reporting.SubReport()
        Me.SubReporteEstadisticasEstadoRecomendaciones1 = New Com.Alvozo.Reportes.SubReporteEstadisticasEstadoRecomendaciones()
        Me.SubReport4 = New Telerik.Reporting.SubReport()
        Me.SubReporteMotivosEstadisticaFechaCorte1 = New Com.Alvozo.Reportes.SubReporteMotivosEstadisticaFechaCorte()
        Me.SubReport5 = New Telerik.Reporting.SubReport()
        Me.SubReporteEstadoRecomendacionesPorEscenario1 = New Com.Alvozo.Reportes.SubReporteEstadoRecomendacionesPorEscenario()
        Me.TextBox29 = New Telerik.Reporting.TextBox()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortadaInformesAuditoriaE81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablaContenidoE81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteEstadisticasEstadoRecomendaciones1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteMotivosEstadisticaFechaCorte1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteEstadoRecomendacionesPorEscenario1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(5.6999998092651367R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport11, Me.SubReport2, Me.SubReport1, Me.SubReport3, Me.SubReport4, Me.SubReport5, Me.TextBox29})
        Me.DetailSection1.KeepTogether = False
        Me.DetailSection1.Name = "DetailSection1"
        '
        'SubReport11
        '
        Me.SubReport11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.067724928259849548R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport11.Name = "SubReport11"
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("NivelInforme", "=Parameters.NivelInforme"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=Parameters.IdSitioSeleccionado"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Parameters.IdEstudioArea"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdFechaCorte", "=Parameters.IdFechaCorte"))
        Me.SubReport11.ReportSource = Me.CartaEntrega1
        Me.SubReport11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.69999986886978149R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport2
        '
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.89999991655349731R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport2.ReportSource = Me.PortadaInformesAuditoriaE81
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6999999284744263R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport1.ReportSource = Me.TablaContenidoE81
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport3
        '
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.5R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("TipoSeguimiento", "=Parameters.TipoSeguimiento"))
        Me.SubReport3.ReportSource = Me.SubReporteEstadisticasEstadoRecomendaciones1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport4
        '
        Me.SubReport4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.3000001907348633R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport4.Name = "SubReport4"
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.EtapaSeguimiento"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdFechaCorte", "=Parameters.IdFechaCorte"))
        Me.SubReport4.ReportSource = Me.SubReporteMotivosEstadisticaFechaCorte1
        Me.SubReport4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport5
        '
        Me.SubReport5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.8000001907348633R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport5.Name = "SubReport5"
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.EtapaSeguimiento"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("TipoSeguimiento", "=Parameters.TipoSeguimiento"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("TipoResponsabilidad", "=Parameters.TipoResponsabilidad"))
        Me.SubReport5.ReportSource = Me.SubReporteEstadoRecomendacionesPorEscenario1
        Me.SubReport5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'TextBox29
        '
        Me.TextBox29.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.0999999046325684R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox29.Style.Font.Bold = False
        Me.TextBox29.StyleName = "PageInfo"
        Me.TextBox29.Value = "=""3.""+"" "" + PasoTres() "
        '
        'InFormeSeguimientoControlInterno
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        reportParameter1.Name = "IdEmpresa"
        reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter5.Name = "IdEstudio"
        reportParameter5.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter8.Name = "IdEtapa"
        reportParameter10.Name = "NivelInforme"
        reportParameter9.Name = "IdSitioSeleccionado"
        reportParameter6.Name = "IdEstudioArea"
        reportParameter6.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter7.Name = "IdFechaCorte"
        reportParameter7.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter2.Name = "EtapaSeguimiento"
        reportParameter4.Name = "TipoSeguimiento"
        reportParameter11.Name = "TipoResponsabilidad"
        Me.ReportParameters.Add(reportParameter1)
        Me.ReportParameters.Add(reportParameter5)
        Me.ReportParameters.Add(reportParameter8)
        Me.ReportParameters.Add(reportParameter10)
        Me.ReportParameters.Add(reportParameter9)
        Me.ReportParameters.Add(reportParameter6)
        Me.ReportParameters.Add(reportParameter7)
        Me.ReportParameters.Add(reportParameter2)
        Me.ReportParameters.Add(reportParameter4)
        Me.ReportParameters.Add(reportParameter11)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(23.56999969482422R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PortadaInformesAuditoriaE81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablaContenidoE81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteEstadisticasEstadoRecomendaciones1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteMotivosEstadisticaFechaCorte1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteEstadoRecomendacionesPorEscenario1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents SubReport11 As Telerik.Reporting.SubReport
    Friend WithEvents CartaEntrega1 As Com.Alvozo.Reportes.CartaEntrega
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    Friend WithEvents PortadaInformesAuditoriaE81 As Com.Alvozo.Reportes.PortadaInformesAuditoriaE8
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents TablaContenidoE81 As Com.Alvozo.Reportes.TablaContenidoE8
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteEstadisticasEstadoRecomendaciones1 As Com.Alvozo.Reportes.SubReporteEstadisticasEstadoRecomendaciones
    Friend WithEvents SubReport4 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteMotivosEstadisticaFechaCorte1 As Com.Alvozo.Reportes.SubReporteMotivosEstadisticaFechaCorte
    Friend WithEvents SubReport5 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteEstadoRecomendacionesPorEscenario1 As Com.Alvozo.Reportes.SubReporteEstadoRecomendacionesPorEscenario
    Friend WithEvents TextBox29 As Telerik.Reporting.TextBox
End Class
