Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Data.SqlClient
''' <summary>
''' Telerik report that lists the references recorded for one finding. When the report needs data,
''' the NeedDataSource handler reads the render-time parameters, asks the references DAO for the
''' rows of IdHallazgo, copies the first result table into a table named "Table" and binds it. The
''' group header shows a title and three column captions, and their text comes from the Shared
''' functions that read the Idioma resources. Each detail row prints idReferencia, referencia and
''' Medio under those captions.
''' </summary>
Public Class ReferenciasHallazgos
    Inherits Telerik.Reporting.Report
        ''' <summary>
        ''' Detail boxes TextBox8, TextBox7 and TextBox2 sit at x = 0.4, 2.0 and 11.4 cm, the same
        ''' positions as header captions TextBox6, TextBox9 and TextBox1, so each value lines up
        ''' under its caption.
        ''' </summary>
        Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
        Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
        Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
        Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
        Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
        ''' <summary>
        ''' Group1 supplies the header, which holds the title TextBox4 and the captions, and a 0.13
        ''' cm footer that adds space after the rows.
        ''' </summary>
        Friend WithEvents Group1 As Telerik.Reporting.Group
        Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
        Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
        Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
        Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
        Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Private Sub InitializeComponent()
        Dim parameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim parameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim parameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Me.DetailSection1 = New Telerik.Reporting.DetailSection
        Me.TextBox7 = New Telerik.Reporting.TextBox
        Me.TextBox8 = New Telerik.Reporting.TextBox
        Me.TextBox2 = New Telerik.Reporting.TextBox
        Me.TextBox6 = New Telerik.Reporting.TextBox
        Me.TextBox9 = New Telerik.Reporting.TextBox
        Me.TextBox1 = New Telerik.Reporting.TextBox
        Me.Group1 = New Telerik.Reporting.Group
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection
        Me.TextBox4 = New Telerik.Reporting.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(1.0000001192092896, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox7, Me.TextBox8, Me.TextBox2})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.000000238418579, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2000003457069397, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.299999237060547, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Value = "=Fields.referencia"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2000003457069397, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.3001993894577026, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox8.Value = "=Fields.idReferencia"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.399999618530273, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2000003457069397, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.2964959144592285, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox2.Value = "=Fields.Medio"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2000000476837158, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2000000476837158, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Style.Font.Bold = True
        Me.TextBox6.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox6.Value = "=Id()"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.000000238418579, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2000000476837158, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.299999237060547, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Style.Font.Bold = True
        Me.TextBox9.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox9.Value = "=Referencia()"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.399999618530273, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2000000476837158, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.2964959144592285, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = True
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox1.Value = "=Medio()"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(1.999999761581421, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox4, Me.TextBox9, Me.TextBox6, Me.TextBox1})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.30000001192092896, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.979899406433105, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Style.Color = System.Drawing.Color.DarkCyan
        Me.TextBox4.Style.Font.Italic = True
        Me.TextBox4.Style.Font.Name = "Verdana"
        Me.TextBox4.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox4.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox4.Value = "=subReporteReferenciasdelosHallazgos()"
        '
        'ReferenciasHallazgos
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        parameter1.Name = "IdEstudio"
        parameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        parameter2.Name = "IdEmpresa"
        parameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        parameter3.Name = "IdHallazgo"
        Me.ReportParameters.Add(parameter1)
        Me.ReportParameters.Add(parameter2)
        Me.ReportParameters.Add(parameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(15.90000057220459, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' These functions are Shared so that header expressions such as =Id() can call them. The text
    ''' comes from the Idioma resources for the current UI culture.
    ''' </summary>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function referencia() As String
        Return My.Resources.Idioma.referenciasHallazgo
    End Function
    Public Shared Function Medio() As String
        Return My.Resources.Idioma.Medio
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' Returns the same referenciasHallazgo resource as referencia, so the title and the reference
    ''' column caption show identical text.
    ''' </summary>
    Public Shared Function subReporteReferenciasdelosHallazgos() As String
        Return My.Resources.Idioma.referenciasHallazgo
    End Function

    ''' <summary>
    ''' The function has no As clause, so it returns the description cell as Object, and the integer
    ''' id is passed to the DAO as text.
    ''' </summary>
    Public Shared Function cargarPrioridadRecomendacioHallazgo(ByVal idPrioridad As Integer)
        Dim Prioridad As New audEjecutarAuditoria.audDaoHallazgos
        Dim dsPrioridad As DataSet = Prioridad.ConsultarprioridadRecomendaciones(CStr(idPrioridad))
        ' Rows(0) throws when the query returns no rows.
        Return dsPrioridad.Tables(0).Rows(0)("descripcion")
    End Function

    ''' <summary>
    ''' Parameters are read from the processing report (the sender), so the values supplied at
    ''' render time are the ones used.
    ''' </summary>
    Protected Sub referenciasdelosHallazgos_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dsReferenciasHallazgos As System.Data.DataSet
        Dim dtReferenciasHallazgos As System.Data.DataTable

        Dim IdEmpresa, IdEstudio, IdHallazgo As String

        IdEstudio = processingReport.Parameters("IdEstudio").ToString
        IdEmpresa = processingReport.Parameters("IdEmpresa").ToString
        IdHallazgo = processingReport.Parameters("IdHallazgo").ToString

        Dim nuevoDaoReferenciasHallazgos As New audEjecutarAuditoria.audDaoReferenciasHallazgos()
        ' IdHallazgo is declared without a type, so its value arrives as text, and CInt throws if
        ' it is empty or not numeric.
        dsReferenciasHallazgos = nuevoDaoReferenciasHallazgos.ConsultarReferenciasHallazgos(CInt(IdHallazgo), "")
        ' Rows are merged into a new table named "Table" so that the DataMember set below finds
        ' them by that name.
        dtReferenciasHallazgos = New DataTable("Table")
        ' Tables(0) assumes the DAO returned at least one table, and Merge copies both its columns
        ' and its rows into the new table.
        dtReferenciasHallazgos.Merge(dsReferenciasHallazgos.Tables(0))

        ' The binding is applied to the processing report passed as sender, which is the instance
        ' being rendered.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtReferenciasHallazgos

    End Sub

End Class
