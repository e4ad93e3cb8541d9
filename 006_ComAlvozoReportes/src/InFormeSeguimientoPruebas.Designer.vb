Partial Class InFormeSeguimientoPruebas
    Inherits Telerik.Reporting.Report
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    Friend WithEvents PortadaInformesAuditoriaE81 As Com.Alvozo.Reportes.PortadaInformesAuditoriaE8
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents TablaContenidoE81 As Com.Alvozo.Reportes.TablaContenidoE8
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport4 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteMotivosEstadisticaFechaCorte1 As Com.Alvozo.Reportes.SubReporteMotivosEstadisticaFechaCorte
    Friend WithEvents SubReport5 As Telerik.Reporting.SubReport
    Friend WithEvents TextBox29 As Telerik.Reporting.TextBox
    Friend WithEvents SubReporteEstadisticasEstadoRecomendacionesPruebas1 As Com.Alvozo.Reportes.SubReporteEstadisticasEstadoRecomendacionesPruebas
    Friend WithEvents SubReporteEstadoRecomendacionesPorSitioPrueba1 As Com.Alvozo.Reportes.SubReporteEstadoRecomendacionesPorSitioPrueba
    Friend WithEvents SubReport11 As Telerik.Reporting.SubReport
    Friend WithEvents CartaEntrega1 As Com.Alvozo.Reportes.CartaEntrega

    'NOTE: The following procedure is required by Telerik Report Designer
    'It can be modified using Telerik Report Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim Parameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim Parameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim Parameter5 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim Parameter7 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim Parameter11 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim Parameter13 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim Parameter15 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim Parameter17 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim Parameter18 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim Parameter19 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Me.DetailSection1 = New Telerik.Reporting.DetailSection
        Me.TextBox29 = New Telerik.Reporting.TextBox
        Me.SubReport2 = New Telerik.Reporting.SubReport
        Me.PortadaInformesAuditoriaE81 = New Com.Alvozo.Reportes.PortadaInformesAuditoriaE8
        Me.SubReport1 = New Telerik.Reporting.SubReport
        Me.TablaContenidoE81 = New Com.Alvozo.Reportes.TablaContenidoE8
        Me.SubReport3 = New Telerik.Reporting.SubReport
        Me.SubReporteEstadisticasEstadoRecomendacionesPruebas1 = New Com.Alvozo.Reportes.SubReporteEstadisticasEstadoRecomendacionesPruebas
        Me.SubReport4 = New Telerik.Reporting.SubReport
        Me.SubReporteMotivosEstadisticaFechaCorte1 = New Com.Alvozo.Reportes.SubReporteMotivosEstadisticaFechaCorte
        Me.SubReport5 = New Telerik.Reporting.SubReport
        Me.SubReporteEstadoRecomendacionesPorSitioPrueba1 = New Com.Alvozo.Reportes.SubReporteEstadoRecomendacionesPorSitioPrueba
        Me.SubReport11 = New Telerik.Reporting.SubReport
        Me.CartaEntrega1 = New Com.Alvozo.Reportes.CartaEntrega
        CType(Me.PortadaInformesAuditoriaE81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablaContenidoE81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteEstadisticasEstadoRecomendacionesPruebas1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteMotivosEstadisticaFechaCorte1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteEstadoRecomendacionesPorSitioPrueba1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(5.6999998092651367, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport2, Me.SubReport1, Me.SubReport3, Me.SubReport4, Me.SubReport5, Me.TextBox29, Me.SubReport11})
        Me.DetailSection1.KeepTogether = False
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox29
        '
        Me.TextBox29.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.0999999046325684, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox29.Style.Font.Bold = False
        Me.TextBox29.StyleName = "PageInfo"
        Me.TextBox29.Value = "=""3.""+"" "" + PasoTres(Parameters.EtapaSeguimiento) "
        '
        'SubReport2
        '
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.89999991655349731, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport2.ReportSource = Me.PortadaInformesAuditoriaE81
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6999999284744263, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport1.ReportSource = Me.TablaContenidoE81
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport3
        '
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.5, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("TipoSeguimiento", "=Parameters.TipoSeguimiento"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.EtapaSeguimiento"))
        Me.SubReport3.ReportSource = Me.SubReporteEstadisticasEstadoRecomendacionesPruebas1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport4
        '
        Me.SubReport4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.3000001907348633, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport4.Name = "SubReport4"
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.EtapaSeguimiento"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdFechaCorte", "=Parameters.IdFechaCorte"))
        Me.SubReport4.ReportSource = Me.SubReporteMotivosEstadisticaFechaCorte1
        Me.SubReport4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport5
        '
        Me.SubReport5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.8000001907348633, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport5.Name = "SubReport5"
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.EtapaSeguimiento"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("TipoSeguimiento", "=Parameters.TipoSeguimiento"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("TipoResponsabilidad", "=Parameters.TipoResponsabilidad"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.EtapaSeguimiento"))
        Me.SubReport5.ReportSource = Me.SubReporteEstadoRecomendacionesPorSitioPrueba1
        Me.SubReport5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport11
        '
        Me.SubReport11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.20000004768371582, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport11.Name = "SubReport11"
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("NivelInforme", "=Parameters.NivelInforme"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=Parameters.IdSitioSeleccionado"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Parameters.IdEstudioArea"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdFechaCorte", "=Parameters.IdFechaCorte"))
        Me.SubReport11.ReportSource = Me.CartaEntrega1
        Me.SubReport11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(22.700000762939453, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'InFormeSeguimientoPruebas
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        Parameter1.Name = "IdEmpresa"
        Parameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Parameter3.Name = "IdEstudio"
        Parameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Parameter5.Name = "IdEtapa"
        Parameter7.Name = "NivelInforme"
        Parameter11.Name = "IdSitioSeleccionado"
        Parameter13.Name = "IdEstudioArea"
        Parameter13.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Parameter15.Name = "IdFechaCorte"
        Parameter15.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Parameter17.Name = "EtapaSeguimiento"
        Parameter18.Name = "TipoSeguimiento"
        Parameter19.Name = "TipoResponsabilidad"
        Me.ReportParameters.Add(Parameter1)
        Me.ReportParameters.Add(Parameter3)
        Me.ReportParameters.Add(Parameter5)
        Me.ReportParameters.Add(Parameter7)
        Me.ReportParameters.Add(Parameter11)
        Me.ReportParameters.Add(Parameter13)
        Me.ReportParameters.Add(Parameter15)
        Me.ReportParameters.Add(Parameter17)
        Me.ReportParameters.Add(Parameter18)
        Me.ReportParameters.Add(Parameter19)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(23.569999694824219, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.PortadaInformesAuditoriaE81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablaContenidoE81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteEstadisticasEstadoRecomendacionesPruebas1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteMotivosEstadisticaFechaCorte1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteEstadoRecomendacionesPorSitioPrueba1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
