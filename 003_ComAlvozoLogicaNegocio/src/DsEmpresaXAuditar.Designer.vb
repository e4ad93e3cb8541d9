Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DsEmpresaXAuditar"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DsEmpresaXAuditar
    Inherits Global.System.Data.DataSet
    
    Private tableTblEmpresaXAuditar As TblEmpresaXAuditarDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TblEmpresaXAuditar")) Is Nothing) Then
                MyBase.Tables.Add(New TblEmpresaXAuditarDataTable(ds.Tables("TblEmpresaXAuditar")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TblEmpresaXAuditar() As TblEmpresaXAuditarDataTable
        Get
            Return Me.tableTblEmpresaXAuditar
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsEmpresaXAuditar = CType(MyBase.Clone,DsEmpresaXAuditar)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TblEmpresaXAuditar")) Is Nothing) Then
                MyBase.Tables.Add(New TblEmpresaXAuditarDataTable(ds.Tables("TblEmpresaXAuditar")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTblEmpresaXAuditar = CType(MyBase.Tables("TblEmpresaXAuditar"),TblEmpresaXAuditarDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblEmpresaXAuditar) Is Nothing) Then
                Me.tableTblEmpresaXAuditar.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsEmpresaXAuditar"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsEmpresaXAuditar.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblEmpresaXAuditar = New TblEmpresaXAuditarDataTable()
        MyBase.Tables.Add(Me.tableTblEmpresaXAuditar)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblEmpresaXAuditar() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DsEmpresaXAuditar = New DsEmpresaXAuditar()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    Public Delegate Sub TblEmpresaXAuditarRowChangeEventHandler(ByVal sender As Object, ByVal e As TblEmpresaXAuditarRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Partial Class TblEmpresaXAuditarDataTable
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
        
        Private columnnombreSector As Global.System.Data.DataColumn
        
        Private columnempresaprogamado As Global.System.Data.DataColumn
        
        Private columnsegimiento As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblEmpresaXAuditar"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nombreEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descripcionEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fechaConstitucionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaConstitucion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property direccionPrincipalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndireccionPrincipal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property telefonoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntelefono
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property codigoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncodigo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idSectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidSector
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTipoEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTipoEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idMetodoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidMetodo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property auditoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnauditora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property contactoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncontacto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pertenecePlanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpertenecePlan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaAuditoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresaAuditora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nombreMetodoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreMetodo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property codigoMetodoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncodigoMetodo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nombreSectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreSector
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property empresaprogamadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnempresaprogamado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property segimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsegimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblEmpresaXAuditarRow
            Get
                Return CType(Me.Rows(index),TblEmpresaXAuditarRow)
            End Get
        End Property
        
        Public Event TblEmpresaXAuditarRowChanging As TblEmpresaXAuditarRowChangeEventHandler
        
        Public Event TblEmpresaXAuditarRowChanged As TblEmpresaXAuditarRowChangeEventHandler
        
        Public Event TblEmpresaXAuditarRowDeleting As TblEmpresaXAuditarRowChangeEventHandler
        
        Public Event TblEmpresaXAuditarRowDeleted As TblEmpresaXAuditarRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblEmpresaXAuditarRow(ByVal row As TblEmpresaXAuditarRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblEmpresaXAuditarRow( _
                    ByVal idEmpresa As Integer,  _
                    ByVal nombreEmpresa As String,  _
                    ByVal descripcionEmpresa As String,  _
                    ByVal fechaConstitucion As Date,  _
                    ByVal direccionPrincipal As String,  _
                    ByVal telefono As String,  _
                    ByVal codigo As String,  _
                    ByVal idSector As Integer,  _
                    ByVal idTipoEmpresa As Integer,  _
                    ByVal idMetodo As Integer,  _
                    ByVal auditora As Boolean,  _
                    ByVal contacto As String,  _
                    ByVal pertenecePlan As Boolean,  _
                    ByVal idEmpresaAuditora As Integer,  _
                    ByVal nombreMetodo As String,  _
                    ByVal codigoMetodo As String,  _
                    ByVal nombreSector As String,  _
                    ByVal empresaprogamado As Boolean,  _
                    ByVal segimiento As Boolean) As TblEmpresaXAuditarRow
            Dim rowTblEmpresaXAuditarRow As TblEmpresaXAuditarRow = CType(Me.NewRow,TblEmpresaXAuditarRow)
            Dim columnValuesArray() As Object = New Object() {idEmpresa, nombreEmpresa, descripcionEmpresa, fechaConstitucion, direccionPrincipal, telefono, codigo, idSector, idTipoEmpresa, idMetodo, auditora, contacto, pertenecePlan, idEmpresaAuditora, nombreMetodo, codigoMetodo, nombreSector, empresaprogamado, segimiento}
            rowTblEmpresaXAuditarRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblEmpresaXAuditarRow)
            Return rowTblEmpresaXAuditarRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblEmpresaXAuditarDataTable = CType(MyBase.Clone,TblEmpresaXAuditarDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblEmpresaXAuditarDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
            Me.columnnombreSector = MyBase.Columns("nombreSector")
            Me.columnempresaprogamado = MyBase.Columns("empresaprogamado")
            Me.columnsegimiento = MyBase.Columns("segimiento")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
            Me.columnnombreSector = New Global.System.Data.DataColumn("nombreSector", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreSector)
            Me.columnempresaprogamado = New Global.System.Data.DataColumn("empresaprogamado", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnempresaprogamado)
            Me.columnsegimiento = New Global.System.Data.DataColumn("segimiento", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsegimiento)
            Me.columnnombreEmpresa.DefaultValue = CType("",String)
            Me.columndescripcionEmpresa.DefaultValue = CType("",String)
            Me.columndireccionPrincipal.DefaultValue = CType("",String)
            Me.columntelefono.DefaultValue = CType("",String)
            Me.columncodigo.DefaultValue = CType("",String)
            Me.columncontacto.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblEmpresaXAuditarRow() As TblEmpresaXAuditarRow
            Return CType(Me.NewRow,TblEmpresaXAuditarRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblEmpresaXAuditarRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblEmpresaXAuditarRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblEmpresaXAuditarRowChangedEvent) Is Nothing) Then
                RaiseEvent TblEmpresaXAuditarRowChanged(Me, New TblEmpresaXAuditarRowChangeEvent(CType(e.Row,TblEmpresaXAuditarRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblEmpresaXAuditarRowChangingEvent) Is Nothing) Then
                RaiseEvent TblEmpresaXAuditarRowChanging(Me, New TblEmpresaXAuditarRowChangeEvent(CType(e.Row,TblEmpresaXAuditarRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblEmpresaXAuditarRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblEmpresaXAuditarRowDeleted(Me, New TblEmpresaXAuditarRowChangeEvent(CType(e.Row,TblEmpresaXAuditarRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblEmpresaXAuditarRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblEmpresaXAuditarRowDeleting(Me, New TblEmpresaXAuditarRowChangeEvent(CType(e.Row,TblEmpresaXAuditarRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblEmpresaXAuditarRow(ByVal row As TblEmpresaXAuditarRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsEmpresaXAuditar = New DsEmpresaXAuditar()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TblEmpresaXAuditarDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Partial Class TblEmpresaXAuditarRow
        Inherits Global.System.Data.DataRow
        
        Private tableTblEmpresaXAuditar As TblEmpresaXAuditarDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblEmpresaXAuditar = CType(Me.Table,TblEmpresaXAuditarDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresa() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.idEmpresaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresa' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.idEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.nombreEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreEmpresa' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.nombreEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcionEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.descripcionEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionEmpresa' de la tabla 'TblEmpresaXAuditar' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.descripcionEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fechaConstitucion() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.fechaConstitucionColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fechaConstitucion' de la tabla 'TblEmpresaXAuditar' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.fechaConstitucionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property direccionPrincipal() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.direccionPrincipalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'direccionPrincipal' de la tabla 'TblEmpresaXAuditar' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.direccionPrincipalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property telefono() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.telefonoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'telefono' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.telefonoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property codigo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.codigoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'codigo' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.codigoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idSector() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.idSectorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idSector' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.idSectorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoEmpresa() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.idTipoEmpresaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idTipoEmpresa' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.idTipoEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idMetodo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.idMetodoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idMetodo' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.idMetodoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property auditora() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.auditoraColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'auditora' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.auditoraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property contacto() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.contactoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'contacto' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.contactoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pertenecePlan() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.pertenecePlanColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pertenecePlan' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.pertenecePlanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresaAuditora() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.idEmpresaAuditoraColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaAuditora' de la tabla 'TblEmpresaXAuditar' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.idEmpresaAuditoraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreMetodo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.nombreMetodoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreMetodo' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.nombreMetodoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property codigoMetodo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.codigoMetodoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'codigoMetodo' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.codigoMetodoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreSector() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.nombreSectorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreSector' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.nombreSectorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property empresaprogamado() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.empresaprogamadoColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'empresaprogamado' de la tabla 'TblEmpresaXAuditar' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.empresaprogamadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property segimiento() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTblEmpresaXAuditar.segimientoColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'segimiento' de la tabla 'TblEmpresaXAuditar' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEmpresaXAuditar.segimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.idEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaNull()
            Me(Me.tableTblEmpresaXAuditar.idEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.nombreEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreEmpresaNull()
            Me(Me.tableTblEmpresaXAuditar.nombreEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.descripcionEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionEmpresaNull()
            Me(Me.tableTblEmpresaXAuditar.descripcionEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfechaConstitucionNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.fechaConstitucionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfechaConstitucionNull()
            Me(Me.tableTblEmpresaXAuditar.fechaConstitucionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdireccionPrincipalNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.direccionPrincipalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdireccionPrincipalNull()
            Me(Me.tableTblEmpresaXAuditar.direccionPrincipalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstelefonoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.telefonoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettelefonoNull()
            Me(Me.tableTblEmpresaXAuditar.telefonoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscodigoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.codigoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcodigoNull()
            Me(Me.tableTblEmpresaXAuditar.codigoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidSectorNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.idSectorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidSectorNull()
            Me(Me.tableTblEmpresaXAuditar.idSectorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidTipoEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.idTipoEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidTipoEmpresaNull()
            Me(Me.tableTblEmpresaXAuditar.idTipoEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidMetodoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.idMetodoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidMetodoNull()
            Me(Me.tableTblEmpresaXAuditar.idMetodoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsauditoraNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.auditoraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetauditoraNull()
            Me(Me.tableTblEmpresaXAuditar.auditoraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscontactoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.contactoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcontactoNull()
            Me(Me.tableTblEmpresaXAuditar.contactoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspertenecePlanNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.pertenecePlanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpertenecePlanNull()
            Me(Me.tableTblEmpresaXAuditar.pertenecePlanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaAuditoraNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.idEmpresaAuditoraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaAuditoraNull()
            Me(Me.tableTblEmpresaXAuditar.idEmpresaAuditoraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreMetodoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.nombreMetodoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreMetodoNull()
            Me(Me.tableTblEmpresaXAuditar.nombreMetodoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscodigoMetodoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.codigoMetodoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcodigoMetodoNull()
            Me(Me.tableTblEmpresaXAuditar.codigoMetodoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreSectorNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.nombreSectorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreSectorNull()
            Me(Me.tableTblEmpresaXAuditar.nombreSectorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsempresaprogamadoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.empresaprogamadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetempresaprogamadoNull()
            Me(Me.tableTblEmpresaXAuditar.empresaprogamadoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssegimientoNull() As Boolean
            Return Me.IsNull(Me.tableTblEmpresaXAuditar.segimientoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsegimientoNull()
            Me(Me.tableTblEmpresaXAuditar.segimientoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblEmpresaXAuditarRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TblEmpresaXAuditarRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblEmpresaXAuditarRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblEmpresaXAuditarRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
