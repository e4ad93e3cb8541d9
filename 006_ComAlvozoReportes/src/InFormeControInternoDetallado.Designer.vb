Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Partial Class InFormeControInternoDetallado

    ''' <summary>
    ''' Required method for telerik Reporting designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Dim parameterIdEmpresa1 As New Telerik.Reporting.ReportParameter()
        Dim parameterIdEstudio1 As New Telerik.Reporting.ReportParameter()
        Dim parameterIdEtapa1 As New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.SubReport4 = New Telerik.Reporting.SubReport()
        Me.PortadaInformeCIDetallado1 = New Com.Alvozo.Reportes.PortadaInformeCIDetallado()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.TablaContenidoCIDetallado1 = New Com.Alvozo.Reportes.TablaContenidoCIDetallado()
        Me.SubReport2 = New Telerik.Reporting.SubReport()
        Me.ItemUnoCIDetallado1 = New Com.Alvozo.Reportes.ItemUnoCIDetallado()
        Me.SubReport3 = New Telerik.Reporting.SubReport()
        Me.SubReporteConsolidadoPEporEscenario1 = New Com.Alvozo.Reportes.SubReporteConsolidadoPEporEscenario()
        Me.SubReport5 = New Telerik.Reporting.SubReport()
        Me.OpinionAuditoriaDetalla1 = New Com.Alvozo.Reportes.OpinionAuditoriaDetallado()
        Me.SubReport6 = New Telerik.Reporting.SubReport()
        Me.SubReporteRiesgosCriticosAplicablesAlEGR1 = New Com.Alvozo.Reportes.SubReporteRiesgosCriticosAplicablesAlEGR()
        Me.SubReport7 = New Telerik.Reporting.SubReport()
        Me.SubReporteEscenariosSeleccionados1 = New Com.Alvozo.Reportes.SubReporteEscenariosSeleccionados()
        Me.SubReport8 = New Telerik.Reporting.SubReport()
        Me.SubReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario1 = New Com.Alvozo.Reportes.SubReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario()
        Me.SubReport9 = New Telerik.Reporting.SubReport()
        Me.SubReporteTituloHallazgosyRecomendaciones1 = New Com.Alvozo.Reportes.SubReporteTituloHallazgosyRecomendaciones()
        Me.SubReport10 = New Telerik.Reporting.SubReport()
        Me.SubReporteHallazgosDetallado1 = New Com.Alvozo.Reportes.SubReporteHallazgosDetallado()
        CType(Me.PortadaInformeCIDetallado1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablaContenidoCIDetallado1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemUnoCIDetallado1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteConsolidadoPEporEscenario1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OpinionAuditoriaDetalla1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteRiesgosCriticosAplicablesAlEGR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteEscenariosSeleccionados1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteTituloHallazgosyRecomendaciones1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteHallazgosDetallado1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(9.7000007629394531, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport4, Me.SubReport1, Me.SubReport2, Me.SubReport3, Me.SubReport5, Me.SubReport6, Me.SubReport7, Me.SubReport8, Me.SubReport9, Me.SubReport10})
        Me.DetailSection1.KeepTogether = False
        Me.DetailSection1.Name = "DetailSection1"
        '
        'SubReport4
        '
        Me.SubReport4.KeepTogether = False
        Me.SubReport4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999001681804657, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport4.Name = "SubReport4"
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport4.ReportSource = Me.PortadaInformeCIDetallado1
        Me.SubReport4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5997996330261231, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport1
        '
        Me.SubReport1.KeepTogether = False
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2000000476837158, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.ReportSource = Me.TablaContenidoCIDetallado1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5997996330261231, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport2
        '
        Me.SubReport2.KeepTogether = False
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.ReportSource = Me.ItemUnoCIDetallado1
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5997996330261231, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport3
        '
        Me.SubReport3.KeepTogether = False
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.4000000953674316, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport3.ReportSource = Me.SubReporteConsolidadoPEporEscenario1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5997996330261231, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport5
        '
        Me.SubReport5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.1999998092651367, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport5.Name = "SubReport5"
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport5.ReportSource = Me.OpinionAuditoriaDetalla1
        Me.SubReport5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5997996330261231, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport6
        '
        Me.SubReport6.KeepTogether = False
        Me.SubReport6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.7999999523162842, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport6.Name = "SubReport6"
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport6.ReportSource = Me.SubReporteRiesgosCriticosAplicablesAlEGR1
        Me.SubReport6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5997996330261231, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport7
        '
        Me.SubReport7.KeepTogether = False
        Me.SubReport7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.6000001430511475, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport7.Name = "SubReport7"
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport7.ReportSource = Me.SubReporteEscenariosSeleccionados1
        Me.SubReport7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5997996330261231, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport8
        '
        Me.SubReport8.KeepTogether = False
        Me.SubReport8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.0999999046325684, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport8.Name = "SubReport8"
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport8.ReportSource = Me.SubReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario1
        Me.SubReport8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000067949295044, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport9
        '
        Me.SubReport9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.9000000953674316, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport9.Name = "SubReport9"
        Me.SubReport9.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport9.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport9.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport9.ReportSource = Me.SubReporteTituloHallazgosyRecomendaciones1
        Me.SubReport9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5997996330261231, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport10
        '
        Me.SubReport10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.7000002861022949, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport10.Name = "SubReport10"
        Me.SubReport10.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport10.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport10.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport10.ReportSource = Me.SubReporteHallazgosDetallado1
        Me.SubReport10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5997996330261231, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'InFormeControInternoDetallado
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        parameterIdEmpresa1.Name = "IdEmpresa"
        parameterIdEmpresa1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        parameterIdEstudio1.Name = "IdEstudio"
        parameterIdEstudio1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        parameterIdEtapa1.Name = "IdEtapa"
        Me.ReportParameters.Add(parameterIdEmpresa1)
        Me.ReportParameters.Add(parameterIdEstudio1)
        Me.ReportParameters.Add(parameterIdEtapa1)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(17.107936859130859, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.PortadaInformeCIDetallado1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablaContenidoCIDetallado1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemUnoCIDetallado1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteConsolidadoPEporEscenario1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OpinionAuditoriaDetalla1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteRiesgosCriticosAplicablesAlEGR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteEscenariosSeleccionados1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteTituloHallazgosyRecomendaciones1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteHallazgosDetallado1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents SubReport4 As Telerik.Reporting.SubReport
    Friend WithEvents PortadaInformeCIDetallado1 As Com.Alvozo.Reportes.PortadaInformeCIDetallado
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents TablaContenidoCIDetallado1 As Com.Alvozo.Reportes.TablaContenidoCIDetallado
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    Friend WithEvents ItemUnoCIDetallado1 As Com.Alvozo.Reportes.ItemUnoCIDetallado
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteConsolidadoPEporEscenario1 As Com.Alvozo.Reportes.SubReporteConsolidadoPEporEscenario
    Friend WithEvents SubReport5 As Telerik.Reporting.SubReport
    Friend WithEvents OpinionAuditoriaDetalla1 As Com.Alvozo.Reportes.OpinionAuditoriaDetallado
    Friend WithEvents SubReport6 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteRiesgosCriticosAplicablesAlEGR1 As Com.Alvozo.Reportes.SubReporteRiesgosCriticosAplicablesAlEGR
    Friend WithEvents SubReport7 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteEscenariosSeleccionados1 As Com.Alvozo.Reportes.SubReporteEscenariosSeleccionados
    Friend WithEvents SubReport8 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario1 As Com.Alvozo.Reportes.SubReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario
    Friend WithEvents SubReport9 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteTituloHallazgosyRecomendaciones1 As Com.Alvozo.Reportes.SubReporteTituloHallazgosyRecomendaciones
    Friend WithEvents SubReport10 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteHallazgosDetallado1 As Com.Alvozo.Reportes.SubReporteHallazgosDetallado

End Class
