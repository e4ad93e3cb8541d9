Partial Class ReporteIAConsolidadoArea
    Inherits Telerik.Reporting.Report

    'NOTE: The following procedure is required by the telerik Reporting Designer
    'It can be modified using the telerik Reporting Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter5 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter6 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter7 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.PortadaInformeAuditoria1 = New Com.Alvozo.Reportes.PortadaInformeAuditoria()
        CType(Me.PortadaInformeAuditoria1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubReport2 = New Telerik.Reporting.SubReport()
        Me.TablaContenido1 = New Com.Alvozo.Reportes.TablaContenido()
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubReport3 = New Telerik.Reporting.SubReport()
        Me.CartaEntrega1 = New Com.Alvozo.Reportes.CartaEntrega()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubReport4 = New Telerik.Reporting.SubReport()
        Me.IAResultadoConsolidadoAreaA1 = New Com.Alvozo.Reportes.IAResultadoConsolidadoAreaA()
        CType(Me.IAResultadoConsolidadoAreaA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubReport5 = New Telerik.Reporting.SubReport()
        Me.MatrizEvaluacionAreaMotivo1 = New Com.Alvozo.Reportes.MatrizEvaluacionAreaMotivo()
        CType(Me.MatrizEvaluacionAreaMotivo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox1})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(6.0R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport1, Me.SubReport2, Me.SubReport3, Me.SubReport4, Me.SubReport5})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox1
        '
        Me.TextBox1.CanGrow = True
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(24.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = True
        Me.TextBox1.Value = "=Titulo()"
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Parameters.IdSitioSeleccionado"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Parameters.IdEstudioArea"))
        Me.SubReport1.ReportSource = Me.PortadaInformeAuditoria1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(24.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'PortadaInformeAuditoria1
        '
        Me.PortadaInformeAuditoria1.Name = "PortadaInformeAuditoria"
        '
        'SubReport2
        '
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport2.ReportSource = Me.TablaContenido1
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(24.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'TablaContenido1
        '
        Me.TablaContenido1.Name = "TablaContenido"
        '
        'SubReport3
        '
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.4R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("NivelInforme", "=Parameters.NivelInforme"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=0"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=0"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdFechaCorte", "=0"))
        Me.SubReport3.ReportSource = Me.CartaEntrega1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(24.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'CartaEntrega1
        '
        Me.CartaEntrega1.Name = "CartaEntrega"
        '
        'SubReport4
        '
        Me.SubReport4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.6R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport4.Name = "SubReport4"
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Parameters.IdSitioSeleccionado"))
        Me.SubReport4.ReportSource = Me.IAResultadoConsolidadoAreaA1
        Me.SubReport4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(24.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'IAResultadoConsolidadoAreaA1
        '
        Me.IAResultadoConsolidadoAreaA1.Name = "IAResultadoConsolidadoAreaA"
        '
        'SubReport5
        '
        Me.SubReport5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.8R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport5.Name = "SubReport5"
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport5.ReportSource = Me.MatrizEvaluacionAreaMotivo1
        Me.SubReport5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(24.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'MatrizEvaluacionAreaMotivo1
        '
        Me.MatrizEvaluacionAreaMotivo1.Name = "MatrizEvaluacionAreaMotivo"
        '
        'ReporteIAConsolidadoArea
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.ReportHeaderSection1, Me.DetailSection1})
        Me.PageSettings.Landscape = True
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdEtapa"
        ReportParameter3.Type = Telerik.Reporting.ReportParameterType.[String]
        ReportParameter4.Name = "NivelInforme"
        ReportParameter4.Type = Telerik.Reporting.ReportParameterType.[String]
        ReportParameter5.Name = "IdSitioSeleccionado"
        ReportParameter5.Type = Telerik.Reporting.ReportParameterType.[String]
        ReportParameter6.Name = "IdEstudioArea"
        ReportParameter6.Type = Telerik.Reporting.ReportParameterType.[String]
        ReportParameter7.Name = "Ejecutivo"
        ReportParameter7.Type = Telerik.Reporting.ReportParameterType.[String]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.ReportParameters.Add(ReportParameter4)
        Me.ReportParameters.Add(ReportParameter5)
        Me.ReportParameters.Add(ReportParameter6)
        Me.ReportParameters.Add(ReportParameter7)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(24.0R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.PortadaInformeAuditoria1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IAResultadoConsolidadoAreaA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MatrizEvaluacionAreaMotivo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents PortadaInformeAuditoria1 As Com.Alvozo.Reportes.PortadaInformeAuditoria
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    Friend WithEvents TablaContenido1 As Com.Alvozo.Reportes.TablaContenido
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport
    Friend WithEvents CartaEntrega1 As Com.Alvozo.Reportes.CartaEntrega
    Friend WithEvents SubReport4 As Telerik.Reporting.SubReport
    Friend WithEvents IAResultadoConsolidadoAreaA1 As Com.Alvozo.Reportes.IAResultadoConsolidadoAreaA
    Friend WithEvents SubReport5 As Telerik.Reporting.SubReport
    Friend WithEvents MatrizEvaluacionAreaMotivo1 As Com.Alvozo.Reportes.MatrizEvaluacionAreaMotivo
End Class
