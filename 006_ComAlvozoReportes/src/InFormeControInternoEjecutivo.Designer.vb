Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Partial Class InFormeControInternoEjecutivo
    Inherits Telerik.Reporting.Report
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents SubReport4 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    Friend WithEvents ItemUnoCIDetallado1 As ItemUnoCIDetallado
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteConsolidadoPEporEscenario1 As SubReporteConsolidadoPEporEscenario
    Friend WithEvents SubReport5 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport6 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteRiesgosCriticosAplicablesAlEGR1 As SubReporteRiesgosCriticosAplicablesAlEGR
    Friend WithEvents SubReport7 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteEscenariosSeleccionados1 As SubReporteEscenariosSeleccionados
    Friend WithEvents SubReport9 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteTituloHallazgosyRecomendaciones1 As SubReporteTituloHallazgosyRecomendaciones
    Friend WithEvents SubReport10 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteHallazgos1 As SubReporteHallazgos
    Friend WithEvents PortadaInformeCIEjecutivo1 As PortadaInformeCIEjecutivo
    Friend WithEvents TablaContenidoCIEjecutivo1 As TablaContenidoCIEjecutivo
    Friend WithEvents OpinionAuditoriaEjecutivo1 As OpinionAuditoriaEjecutivo
    Private Sub InitializeComponent()
        Dim ReportParameter1 As New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.SubReport4 = New Telerik.Reporting.SubReport()
        Me.PortadaInformeCIEjecutivo1 = New PortadaInformeCIEjecutivo()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.TablaContenidoCIEjecutivo1 = New TablaContenidoCIEjecutivo()
        Me.SubReport2 = New Telerik.Reporting.SubReport()
        Me.ItemUnoCIDetallado1 = New ItemUnoCIDetallado()
        Me.SubReport3 = New Telerik.Reporting.SubReport()
        Me.SubReporteConsolidadoPEporEscenario1 = New SubReporteConsolidadoPEporEscenario()
        Me.SubReport5 = New Telerik.Reporting.SubReport()
        Me.SubReport6 = New Telerik.Reporting.SubReport()
        Me.SubReporteRiesgosCriticosAplicablesAlEGR1 = New SubReporteRiesgosCriticosAplicablesAlEGR()
        Me.SubReport7 = New Telerik.Reporting.SubReport()
        Me.SubReporteEscenariosSeleccionados1 = New SubReporteEscenariosSeleccionados()
        Me.SubReport9 = New Telerik.Reporting.SubReport()
        Me.SubReporteTituloHallazgosyRecomendaciones1 = New SubReporteTituloHallazgosyRecomendaciones()
        Me.SubReport10 = New Telerik.Reporting.SubReport()
        Me.SubReporteHallazgos1 = New SubReporteHallazgos()
        Me.OpinionAuditoriaEjecutivo1 = New OpinionAuditoriaEjecutivo()
        CType(Me.PortadaInformeCIEjecutivo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablaContenidoCIEjecutivo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemUnoCIDetallado1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteConsolidadoPEporEscenario1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteRiesgosCriticosAplicablesAlEGR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteEscenariosSeleccionados1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteTituloHallazgosyRecomendaciones1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteHallazgos1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OpinionAuditoriaEjecutivo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(7.700000286102295, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport4, Me.SubReport1, Me.SubReport2, Me.SubReport3, Me.SubReport5, Me.SubReport6, Me.SubReport7, Me.SubReport9, Me.SubReport10})
        Me.DetailSection1.KeepTogether = False
        Me.DetailSection1.Name = "DetailSection1"
        '
        'SubReport4
        '
        Me.SubReport4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999001681804657, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport4.Name = "SubReport4"
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport4.ReportSource = Me.PortadaInformeCIEjecutivo1
        Me.SubReport4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599799633026123, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2000000476837158, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.ReportSource = Me.TablaContenidoCIEjecutivo1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599799633026123, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport2
        '
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.ReportSource = Me.ItemUnoCIDetallado1
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599799633026123, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport3
        '
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.400000095367432, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport3.ReportSource = Me.SubReporteConsolidadoPEporEscenario1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599799633026123, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport5
        '
        Me.SubReport5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.199999809265137, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport5.Name = "SubReport5"
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport5.ReportSource = Me.OpinionAuditoriaEjecutivo1
        Me.SubReport5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599799633026123, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport6
        '
        Me.SubReport6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.799999952316284, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport6.Name = "SubReport6"
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport6.ReportSource = Me.SubReporteRiesgosCriticosAplicablesAlEGR1
        Me.SubReport6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599799633026123, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport7
        '
        Me.SubReport7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.6000001430511475, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport7.Name = "SubReport7"
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport7.ReportSource = Me.SubReporteEscenariosSeleccionados1
        Me.SubReport7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599799633026123, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport9
        '
        Me.SubReport9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.0, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport9.Name = "SubReport9"
        Me.SubReport9.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport9.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport9.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport9.ReportSource = Me.SubReporteTituloHallazgosyRecomendaciones1
        Me.SubReport9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599799633026123, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport10
        '
        Me.SubReport10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.799999713897705, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport10.Name = "SubReport10"
        Me.SubReport10.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport10.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport10.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport10.ReportSource = Me.SubReporteHallazgos1
        Me.SubReport10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599799633026123, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'InFormeControInternoEjecutivo
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdEtapa"
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(17.10793685913086, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.PortadaInformeCIEjecutivo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablaContenidoCIEjecutivo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemUnoCIDetallado1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteConsolidadoPEporEscenario1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteRiesgosCriticosAplicablesAlEGR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteEscenariosSeleccionados1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteTituloHallazgosyRecomendaciones1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteHallazgos1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OpinionAuditoriaEjecutivo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
