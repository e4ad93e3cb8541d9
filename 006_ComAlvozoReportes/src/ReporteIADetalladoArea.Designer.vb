Partial Class ReporteIADetalladoArea
    Inherits Telerik.Reporting.Report

    Private Sub InitializeComponent()
        Dim fltIdEmpresa As New Telerik.Reporting.ReportParameter()
        Dim fltIdEstudio As New Telerik.Reporting.ReportParameter()
        Dim fltIdSitioSeleccionado As New Telerik.Reporting.ReportParameter()
        Dim fltIdEtapa As New Telerik.Reporting.ReportParameter()
        Dim fltNivelInforme As New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.SubReport4 = New Telerik.Reporting.SubReport()
        Me.PortadaInformeAuditoria1 = New Com.Alvozo.Reportes.PortadaInformeAuditoria()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.TablaContenido1 = New Com.Alvozo.Reportes.TablaContenido()
        Me.SubReport2 = New Telerik.Reporting.SubReport()
        Me.CartaEntrega1 = New Com.Alvozo.Reportes.CartaEntrega()
        Me.SubReport3 = New Telerik.Reporting.SubReport()
        Me.IaObjetivoDetalladoArea1 = New Com.Alvozo.Reportes.IAObjetivoDetalladoArea()
        Me.SubReport5 = New Telerik.Reporting.SubReport()
        Me.IaAlcanceSitioAmenaza1 = New Com.Alvozo.Reportes.IAAlcanceSitioAmenaza()
        Me.SubReport6 = New Telerik.Reporting.SubReport()
        Me.IaResultadoAreaA1 = New Com.Alvozo.Reportes.IAResultadoAreaA()
        Me.SubReport7 = New Telerik.Reporting.SubReport()
        Me.SubReport8 = New Telerik.Reporting.SubReport()
        Me.SubReporteMotivosArea1 = New Com.Alvozo.Reportes.SubReporteMotivosArea()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.SubReporteHallazgosPruebasPorAreaDetallado1 = New Com.Alvozo.Reportes.SubReporteHallazgosPruebasPorAreaDetallado()
        CType(Me.PortadaInformeAuditoria1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IaObjetivoDetalladoArea1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IaAlcanceSitioAmenaza1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IaResultadoAreaA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteMotivosArea1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteHallazgosPruebasPorAreaDetallado1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(6.2169313430786133R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport4, Me.SubReport1, Me.SubReport2, Me.SubReport3, Me.SubReport5, Me.SubReport6, Me.SubReport7, Me.SubReport8})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'SubReport4
        '
        Me.SubReport4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396820902824402R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.88359785079956055R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport4.Name = "SubReport4"
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Parameters.IdSitioSeleccionado"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Fields.idEstudioArea"))
        Me.SubReport4.ReportSource = Me.PortadaInformeAuditoria1
        Me.SubReport4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396820902824402R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6455028057098389R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "0"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport1.ReportSource = Me.TablaContenido1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport2
        '
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396820902824402R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.12169308215379715R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("NivelInforme", "=Parameters.NivelInforme"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=0"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Fields.idEstudioArea"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdFechaCorte", "=0"))
        Me.SubReport2.ReportSource = Me.CartaEntrega1
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport3
        '
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396761298179626R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.4074075222015381R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Fields.idEstudioArea"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport3.ReportSource = Me.IaObjetivoDetalladoArea1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport5
        '
        Me.SubReport5.KeepTogether = False
        Me.SubReport5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.1693122386932373R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport5.Name = "SubReport5"
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=0"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport5.ReportSource = Me.IaAlcanceSitioAmenaza1
        Me.SubReport5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport6
        '
        Me.SubReport6.KeepTogether = False
        Me.SubReport6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.9312171936035156R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport6.Name = "SubReport6"
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Fields.idEstudioArea"))
        Me.SubReport6.ReportSource = Me.IaResultadoAreaA1
        Me.SubReport6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport7
        '
        Me.SubReport7.KeepTogether = False
        Me.SubReport7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.693121910095215R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport7.Name = "SubReport7"
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Fields.idEstudioArea"))
        Me.SubReport7.ReportSource = Me.SubReporteHallazgosPruebasPorAreaDetallado1
        Me.SubReport7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport8
        '
        Me.SubReport8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.455027103424072R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport8.Name = "SubReport8"
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Fields.idEstudioArea"))
        Me.SubReport8.ReportSource = Me.SubReporteMotivosArea1
        Me.SubReport8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idEstudioArea")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        Me.GroupFooterSection1.Style.Visible = False
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        Me.GroupHeaderSection1.Style.Visible = False
        '
        'ReporteIADetalladoArea
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        fltIdEmpresa.Name = "IdEmpresa"
        fltIdEmpresa.Type = Telerik.Reporting.ReportParameterType.[Integer]
        fltIdEstudio.Name = "IdEstudio"
        fltIdEstudio.Type = Telerik.Reporting.ReportParameterType.[Integer]
        fltIdSitioSeleccionado.Name = "IdSitioSeleccionado"
        fltIdEtapa.Name = "IdEtapa"
        fltNivelInforme.Name = "NivelInforme"
        Me.ReportParameters.Add(fltIdEmpresa)
        Me.ReportParameters.Add(fltIdEstudio)
        Me.ReportParameters.Add(fltIdSitioSeleccionado)
        Me.ReportParameters.Add(fltIdEtapa)
        Me.ReportParameters.Add(fltNivelInforme)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.507936477661133R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.PortadaInformeAuditoria1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IaObjetivoDetalladoArea1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IaAlcanceSitioAmenaza1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IaResultadoAreaA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteMotivosArea1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteHallazgosPruebasPorAreaDetallado1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents SubReport4 As Telerik.Reporting.SubReport
    Friend WithEvents PortadaInformeAuditoria1 As Com.Alvozo.Reportes.PortadaInformeAuditoria
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents TablaContenido1 As Com.Alvozo.Reportes.TablaContenido
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    Friend WithEvents CartaEntrega1 As Com.Alvozo.Reportes.CartaEntrega
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport5 As Telerik.Reporting.SubReport
    Friend WithEvents IaAlcanceSitioAmenaza1 As Com.Alvozo.Reportes.IAAlcanceSitioAmenaza
    Friend WithEvents SubReport6 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport7 As Telerik.Reporting.SubReport
    Friend WithEvents SubReport8 As Telerik.Reporting.SubReport
    Friend WithEvents IaObjetivoDetalladoArea1 As Com.Alvozo.Reportes.IAObjetivoDetalladoArea
    Friend WithEvents IaResultadoAreaA1 As Com.Alvozo.Reportes.IAResultadoAreaA
    Friend WithEvents SubReporteMotivosArea1 As Com.Alvozo.Reportes.SubReporteMotivosArea
    Friend WithEvents SubReporteHallazgosPruebasPorAreaDetallado1 As Com.Alvozo.Reportes.SubReporteHallazgosPruebasPorAreaDetallado
End Class
