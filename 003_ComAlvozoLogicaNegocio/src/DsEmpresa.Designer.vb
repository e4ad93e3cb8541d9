Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
 Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("DsEmpresa"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Partial Public Class DsEmpresa
    Inherits Global.System.Data.DataSet

    Private tableTblEmpresa As TblEmpresaDataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TblEmpresa")) Is Nothing) Then
                MyBase.Tables.Add(New TblEmpresaDataTable(ds.Tables("TblEmpresa")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property TblEmpresa() As TblEmpresaDataTable
        Get
            Return Me.tableTblEmpresa
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.BrowsableAttribute(True), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsEmpresa = CType(MyBase.Clone, DsEmpresa)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("TblEmpresa")) Is Nothing) Then
                MyBase.Tables.Add(New TblEmpresaDataTable(ds.Tables("TblEmpresa")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTblEmpresa = CType(MyBase.Tables("TblEmpresa"), TblEmpresaDataTable)
        If (initTable = True) Then
            If (Not (Me.tableTblEmpresa) Is Nothing) Then
                Me.tableTblEmpresa.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "DsEmpresa"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsEmpresa.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblEmpresa = New TblEmpresaDataTable
        MyBase.Tables.Add(Me.tableTblEmpresa)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTblEmpresa() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DsEmpresa = New DsEmpresa
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Try
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub TblEmpresaRowChangeEventHandler(ByVal sender As Object, ByVal e As TblEmpresaRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class TblEmpresaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnidEmpresa As Global.System.Data.DataColumn

        Private columnnombreEmpresa As Global.System.Data.DataColumn

        Private columndescripcionEmpresa As Global.System.Data.DataColumn

        Private columnfechaConstitucion As Global.System.Data.DataColumn

        Private columndireccionPrincipal As Global.System.Data.DataColumn

        Private columntelefono As Global.System.Data.DataColumn

        Private columncodigo As Global.System.Data.DataColumn

        Private columnidSector As Global.System.Data.DataColumn

        Private columnidTipoEmpresa As Global.System.Data.DataColumn

        Private columnidMetodo As Global.System.Data.DataColumn

        Private columnauditora As Global.System.Data.DataColumn

        Private columncontacto As Global.System.Data.DataColumn

        Private columnpertenecePlan As Global.System.Data.DataColumn

        Private columnidEmpresaAuditora As Global.System.Data.DataColumn

        Private columnnombreMetodo As Global.System.Data.DataColumn

        Private columncodigoMetodo As Global.System.Data.DataColumn

        Private columnempresaSeleccionPlan As Global.System.Data.DataColumn

        Private columnseleccionado As Global.System.Data.DataColumn

        Private columnidEmpresaSel As Global.System.Data.DataColumn

        Private columnciudad As Global.System.Data.DataColumn

        Private columnlogo As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "TblEmpresa"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresa
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nombreEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreEmpresa
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property descripcionEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionEmpresa
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property fechaConstitucionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaConstitucion
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property direccionPrincipalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndireccionPrincipal
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property telefonoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntelefono
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property codigoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncodigo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idSectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidSector
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idTipoEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTipoEmpresa
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idMetodoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidMetodo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property auditoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnauditora
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property contactoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncontacto
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property pertenecePlanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpertenecePlan
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idEmpresaAuditoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresaAuditora
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nombreMetodoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreMetodo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property codigoMetodoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncodigoMetodo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property empresaSeleccionPlanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnempresaSeleccionPlan
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property seleccionadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnseleccionado
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idEmpresaSelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresaSel
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ciudadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnciudad
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property logoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblEmpresaRow
            Get
                Return CType(Me.Rows(index), TblEmpresaRow)
            End Get
        End Property

        Public Event TblEmpresaRowChanging As TblEmpresaRowChangeEventHandler

        Public Event TblEmpresaRowChanged As TblEmpresaRowChangeEventHandler

        Public Event TblEmpresaRowDeleting As TblEmpresaRowChangeEventHandler

        Public Event TblEmpresaRowDeleted As TblEmpresaRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddTblEmpresaRow(ByVal row As TblEmpresaRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddTblEmpresaRow(ByVal idEmpresa As Integer, ByVal nombreEmpresa As String, ByVal descripcionEmpresa As String, ByVal fechaConstitucion As Date, ByVal direccionPrincipal As String, ByVal telefono As String, ByVal codigo As String, ByVal idSector As Integer, ByVal idTipoEmpresa As Integer, ByVal idMetodo As Integer, ByVal auditora As Boolean, ByVal contacto As String, ByVal pertenecePlan As Boolean, ByVal idEmpresaAuditora As Integer, ByVal nombreMetodo As String, ByVal codigoMetodo As String, ByVal empresaSeleccionPlan As Short, ByVal seleccionado As Boolean, ByVal idEmpresaSel As Short, ByVal ciudad As String, ByVal logo As String) As TblEmpresaRow
            Dim rowTblEmpresaRow As TblEmpresaRow = CType(Me.NewRow, TblEmpresaRow)
            Dim columnValuesArray() As Object = New Object() {idEmpresa, nombreEmpresa, descripcionEmpresa, fechaConstitucion, direccionPrincipal, telefono, codigo, idSector, idTipoEmpresa, idMetodo, auditora, contacto, pertenecePlan, idEmpresaAuditora, nombreMetodo, codigoMetodo, empresaSeleccionPlan, seleccionado, idEmpresaSel, ciudad, logo}
            rowTblEmpresaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblEmpresaRow)
            Return rowTblEmpresaRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblEmpresaDataTable = CType(MyBase.Clone, TblEmpresaDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblEmpresaDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnidEmpresa = MyBase.Columns("idEmpresa")
            Me.columnnombreEmpresa = MyBase.Columns("nombreEmpresa")
            Me.columndescripcionEmpresa = MyBase.Columns("descripcionEmpresa")
            Me.columnfechaConstitucion = MyBase.Columns("fechaConstitucion")
            Me.columndireccionPrincipal = MyBase.Columns("direccionPrincipal")
            Me.columntelefono = MyBase.Columns("telefono")
            Me.columncodigo = MyBase.Columns("codigo")
            Me.columnidSector = MyBase.Columns("idSector")
            Me.columnidTipoEmpresa = MyBase.Columns("idTipoEmpresa")
            Me.columnidMetodo = MyBase.Columns("idMetodo")
            Me.columnauditora = MyBase.Columns("auditora")
            Me.columncontacto = MyBase.Columns("contacto")
            Me.columnpertenecePlan = MyBase.Columns("pertenecePlan")
            Me.columnidEmpresaAuditora = MyBase.Columns("idEmpresaAuditora")
            Me.columnnombreMetodo = MyBase.Columns("nombreMetodo")
            Me.columncodigoMetodo = MyBase.Columns("codigoMetodo")
            Me.columnempresaSeleccionPlan = MyBase.Columns("empresaSeleccionPlan")
            Me.columnseleccionado = MyBase.Columns("seleccionado")
            Me.columnidEmpresaSel = MyBase.Columns("idEmpresaSel")
            Me.columnciudad = MyBase.Columns("ciudad")
            Me.columnlogo = MyBase.Columns("logo")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnidEmpresa = New Global.System.Data.DataColumn("idEmpresa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresa)
            Me.columnnombreEmpresa = New Global.System.Data.DataColumn("nombreEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreEmpresa)
            Me.columndescripcionEmpresa = New Global.System.Data.DataColumn("descripcionEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionEmpresa)
            Me.columnfechaConstitucion = New Global.System.Data.DataColumn("fechaConstitucion", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechaConstitucion)
            Me.columndireccionPrincipal = New Global.System.Data.DataColumn("direccionPrincipal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndireccionPrincipal)
            Me.columntelefono = New Global.System.Data.DataColumn("telefono", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelefono)
            Me.columncodigo = New Global.System.Data.DataColumn("codigo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncodigo)
            Me.columnidSector = New Global.System.Data.DataColumn("idSector", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidSector)
            Me.columnidTipoEmpresa = New Global.System.Data.DataColumn("idTipoEmpresa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoEmpresa)
            Me.columnidMetodo = New Global.System.Data.DataColumn("idMetodo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidMetodo)
            Me.columnauditora = New Global.System.Data.DataColumn("auditora", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnauditora)
            Me.columncontacto = New Global.System.Data.DataColumn("contacto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontacto)
            Me.columnpertenecePlan = New Global.System.Data.DataColumn("pertenecePlan", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpertenecePlan)
            Me.columnidEmpresaAuditora = New Global.System.Data.DataColumn("idEmpresaAuditora", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresaAuditora)
            Me.columnnombreMetodo = New Global.System.Data.DataColumn("nombreMetodo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreMetodo)
            Me.columncodigoMetodo = New Global.System.Data.DataColumn("codigoMetodo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncodigoMetodo)
            Me.columnempresaSeleccionPlan = New Global.System.Data.DataColumn("empresaSeleccionPlan", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnempresaSeleccionPlan)
            Me.columnseleccionado = New Global.System.Data.DataColumn("seleccionado", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnseleccionado)
            Me.columnidEmpresaSel = New Global.System.Data.DataColumn("idEmpresaSel", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresaSel)
            Me.columnciudad = New Global.System.Data.DataColumn("ciudad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnciudad)
            Me.columnlogo = New Global.System.Data.DataColumn("logo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo)
            Me.columnnombreEmpresa.DefaultValue = CType("", String)
            Me.columndescripcionEmpresa.DefaultValue = CType("", String)
            Me.columndireccionPrincipal.DefaultValue = CType("", String)
            Me.columntelefono.DefaultValue = CType("", String)
            Me.columncodigo.DefaultValue = CType("", String)
            Me.columncontacto.DefaultValue = CType("", String)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewTblEmpresaRow() As TblEmpresaRow
            Return CType(Me.NewRow, TblEmpresaRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblEmpresaRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblEmpresaRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblEmpresaRowChangedEvent) Is Nothing) Then
                RaiseEvent TblEmpresaRowChanged(Me, New TblEmpresaRowChangeEvent(CType(e.Row, TblEmpresaRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblEmpresaRowChangingEvent) Is Nothing) Then
                RaiseEvent TblEmpresaRowChanging(Me, New TblEmpresaRowChangeEvent(CType(e.Row, TblEmpresaRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblEmpresaRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblEmpresaRowDeleted(Me, New TblEmpresaRowChangeEvent(CType(e.Row, TblEmpresaRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblEmpresaRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblEmpresaRowDeleting(Me, New TblEmpresaRowChangeEvent(CType(e.Row, TblEmpresaRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveTblEmpresaRow(ByVal row As TblEmpresaRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DsEmpresa = New DsEmpresa
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TblEmpresaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class TblEmpresaRow
        Inherits Global.System.Data.DataRow

        Private tableTblEmpresa As TblEmpresaDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblEmpresa = CType(Me.Table, TblEmpresaDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idEmpresa() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.idEmpresaColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresa' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblEmpresa.idEmpresaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nombreEmpresa() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.nombreEmpresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreEmpresa' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.nombreEmpresaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property descripcionEmpresa() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.descripcionEmpresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionEmpresa' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.descripcionEmpresaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property fechaConstitucion() As Date
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.fechaConstitucionColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fechaConstitucion' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTblEmpresa.fechaConstitucionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property direccionPrincipal() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.direccionPrincipalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'direccionPrincipal' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.direccionPrincipalColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property telefono() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.telefonoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'telefono' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.telefonoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property codigo() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.codigoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'codigo' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.codigoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idSector() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.idSectorColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idSector' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblEmpresa.idSectorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idTipoEmpresa() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.idTipoEmpresaColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idTipoEmpresa' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblEmpresa.idTipoEmpresaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idMetodo() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.idMetodoColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idMetodo' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblEmpresa.idMetodoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property auditora() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.auditoraColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'auditora' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTblEmpresa.auditoraColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property contacto() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.contactoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'contacto' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.contactoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property pertenecePlan() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.pertenecePlanColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pertenecePlan' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTblEmpresa.pertenecePlanColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idEmpresaAuditora() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.idEmpresaAuditoraColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaAuditora' de la tabla 'TblEmpresa' es DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblEmpresa.idEmpresaAuditoraColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nombreMetodo() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.nombreMetodoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreMetodo' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.nombreMetodoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property codigoMetodo() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.codigoMetodoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'codigoMetodo' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.codigoMetodoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property empresaSeleccionPlan() As Short
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.empresaSeleccionPlanColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'empresaSeleccionPlan' de la tabla 'TblEmpresa' es DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                Me(Me.tableTblEmpresa.empresaSeleccionPlanColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property seleccionado() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.seleccionadoColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'seleccionado' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTblEmpresa.seleccionadoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idEmpresaSel() As Short
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.idEmpresaSelColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaSel' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                Me(Me.tableTblEmpresa.idEmpresaSelColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ciudad() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.ciudadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ciudad' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.ciudadColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property logo() As String
            Get
                Try
                    Return CType(Me(Me.tableTblEmpresa.logoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'logo' de la tabla 'TblEmpresa' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblEmpresa.logoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.idEmpresaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidEmpresaNull()
            Me(Me.tableTblEmpresa.idEmpresaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnombreEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.nombreEmpresaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnombreEmpresaNull()
            Me(Me.tableTblEmpresa.nombreEmpresaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdescripcionEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.descripcionEmpresaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdescripcionEmpresaNull()
            Me(Me.tableTblEmpresa.descripcionEmpresaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsfechaConstitucionNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.fechaConstitucionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetfechaConstitucionNull()
            Me(Me.tableTblEmpresa.fechaConstitucionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdireccionPrincipalNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.direccionPrincipalColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdireccionPrincipalNull()
            Me(Me.tableTblEmpresa.direccionPrincipalColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IstelefonoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.telefonoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SettelefonoNull()
            Me(Me.tableTblEmpresa.telefonoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IscodigoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.codigoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetcodigoNull()
            Me(Me.tableTblEmpresa.codigoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidSectorNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.idSectorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidSectorNull()
            Me(Me.tableTblEmpresa.idSectorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidTipoEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.idTipoEmpresaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidTipoEmpresaNull()
            Me(Me.tableTblEmpresa.idTipoEmpresaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidMetodoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.idMetodoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidMetodoNull()
            Me(Me.tableTblEmpresa.idMetodoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsauditoraNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.auditoraColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetauditoraNull()
            Me(Me.tableTblEmpresa.auditoraColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IscontactoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.contactoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetcontactoNull()
            Me(Me.tableTblEmpresa.contactoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IspertenecePlanNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.pertenecePlanColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetpertenecePlanNull()
            Me(Me.tableTblEmpresa.pertenecePlanColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidEmpresaAuditoraNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.idEmpresaAuditoraColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidEmpresaAuditoraNull()
            Me(Me.tableTblEmpresa.idEmpresaAuditoraColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnombreMetodoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.nombreMetodoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnombreMetodoNull()
            Me(Me.tableTblEmpresa.nombreMetodoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IscodigoMetodoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.codigoMetodoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetcodigoMetodoNull()
            Me(Me.tableTblEmpresa.codigoMetodoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsempresaSeleccionPlanNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.empresaSeleccionPlanColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetempresaSeleccionPlanNull()
            Me(Me.tableTblEmpresa.empresaSeleccionPlanColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsseleccionadoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.seleccionadoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetseleccionadoNull()
            Me(Me.tableTblEmpresa.seleccionadoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidEmpresaSelNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.idEmpresaSelColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidEmpresaSelNull()
            Me(Me.tableTblEmpresa.idEmpresaSelColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsciudadNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.ciudadColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetciudadNull()
            Me(Me.tableTblEmpresa.ciudadColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IslogoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresa.logoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetlogoNull()
            Me(Me.tableTblEmpresa.logoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TblEmpresaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TblEmpresaRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As TblEmpresaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As TblEmpresaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
