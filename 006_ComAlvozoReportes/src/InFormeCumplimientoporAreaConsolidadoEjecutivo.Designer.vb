Partial Class InFormeCumplimientoporAreaConsolidadoEjecutivo
    Private Sub InitializeComponent()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter5 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter6 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter7 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter8 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Me.DetailSection1 = New Telerik.Reporting.DetailSection
        Me.SubReport11 = New Telerik.Reporting.SubReport
        Me.CartaEntrega1 = New Com.Alvozo.Reportes.CartaEntrega
        Me.SubReport3 = New Telerik.Reporting.SubReport
        Me.SubReporteHallazgosPruebasPorArea1 = New Com.Alvozo.Reportes.SubReporteHallazgosPruebasPorArea
        Me.SubReport5 = New Telerik.Reporting.SubReport
        Me.ObjetivoyAlcancePruebasXAreaConsolidadoEjecutivo1 = New Com.Alvozo.Reportes.ObjetivoyAlcancePruebasXAreaConsolidadoEjecutivo()
        Me.SubReport1 = New Telerik.Reporting.SubReport
        Me.SubReporteResultadosEvaluacionConsolidadoporArea1 = New Com.Alvozo.Reportes.SubReporteResultadosEvaluacionConsolidadoporArea()
        Me.SubReport4 = New Telerik.Reporting.SubReport
        Me.TablaContenido1 = New Com.Alvozo.Reportes.TablaContenido
        Me.SubReport2 = New Telerik.Reporting.SubReport
        Me.PortadaInformesAuditoriaE61 = New Com.Alvozo.Reportes.PortadaInformesAuditoriaE6
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteHallazgosPruebasPorArea1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObjetivoyAlcancePruebasXAreaConsolidadoEjecutivo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteResultadosEvaluacionConsolidadoporArea1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortadaInformesAuditoriaE61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(4.2999997138977051, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport11, Me.SubReport3, Me.SubReport5, Me.SubReport1, Me.SubReport4, Me.SubReport2})
        Me.DetailSection1.Name = "DetailSection1"
        Me.DetailSection1.PageBreak = Telerik.Reporting.PageBreak.After
        '
        'SubReport11
        '
        Me.SubReport11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.099999971687793732, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport11.Name = "SubReport11"
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("NivelInforme", "=Parameters.NivelInforme"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=Parameters.IdSitioSeleccionado"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Parameters.IdEstudioArea"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdFechaCorte", "=Parameters.IdFechaCorte"))
        Me.SubReport11.ReportSource = Me.CartaEntrega1
        Me.SubReport11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.300001144409179, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport3
        '
        Me.SubReport3.KeepTogether = False
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.6000001430511475, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "="""""))
        Me.SubReport3.ReportSource = Me.SubReporteHallazgosPruebasPorArea1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.300001144409179, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport5
        '
        Me.SubReport5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0999996662139893, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport5.Name = "SubReport5"
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=0"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=0"))
        Me.SubReport5.ReportSource = Me.ObjetivoyAlcancePruebasXAreaConsolidadoEjecutivo1
        Me.SubReport5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.300001144409179, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.9000000953674316, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("NivelInforme", "=Parameters.NivelInforme"))
        Me.SubReport1.ReportSource = Me.SubReporteResultadosEvaluacionConsolidadoporArea1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.300001144409179, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport4
        '
        Me.SubReport4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.4999998807907104, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport4.Name = "SubReport4"
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport4.ReportSource = Me.TablaContenido1
        Me.SubReport4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.300001144409179, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport2
        '
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.79999995231628418, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Parameters.IdSitioSeleccionado"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdArea", "=Parameters.IdEstudioArea"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("EjecutivooDetallado", "=Parameters.EjecutivooDetallado"))
        Me.SubReport2.ReportSource = Me.PortadaInformesAuditoriaE61
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.300001144409179, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'InFormeCumplimientoporAreaConsolidadoEjecutivo
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdEtapa"
        ReportParameter4.Name = "NivelInforme"
        ReportParameter5.Name = "IdSitioSeleccionado"
        ReportParameter6.Name = "IdEstudioArea"
        ReportParameter6.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter7.Name = "EjecutivooDetallado"
        ReportParameter8.Name = "IdFechaCorte"
        ReportParameter8.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.ReportParameters.Add(ReportParameter4)
        Me.ReportParameters.Add(ReportParameter5)
        Me.ReportParameters.Add(ReportParameter6)
        Me.ReportParameters.Add(ReportParameter7)
        Me.ReportParameters.Add(ReportParameter8)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.899999618530273, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteHallazgosPruebasPorArea1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObjetivoyAlcancePruebasXAreaConsolidadoEjecutivo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteResultadosEvaluacionConsolidadoporArea1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PortadaInformesAuditoriaE61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents SubReport11 As Telerik.Reporting.SubReport
    Friend WithEvents CartaEntrega1 As Com.Alvozo.Reportes.CartaEntrega
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport5 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport4 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    Friend WithEvents PortadaInformesAuditoriaE61 As Com.Alvozo.Reportes.PortadaInformesAuditoriaE6
    Friend WithEvents TablaContenido1 As Com.Alvozo.Reportes.TablaContenido
    Friend WithEvents ObjetivoyAlcancePruebasXAreaConsolidadoEjecutivo1 As Com.Alvozo.Reportes.ObjetivoyAlcancePruebasXAreaConsolidadoEjecutivo
    Friend WithEvents SubReporteHallazgosPruebasPorArea1 As Com.Alvozo.Reportes.SubReporteHallazgosPruebasPorArea
    Friend WithEvents SubReporteResultadosEvaluacionConsolidadoporArea1 As Com.Alvozo.Reportes.SubReporteResultadosEvaluacionConsolidadoporArea
End Class
