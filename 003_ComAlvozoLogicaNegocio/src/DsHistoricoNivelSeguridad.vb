' Holds audit security-level history records in memory as a typed DataSet with a single 13-column
' table, and rebuilds that typed shape whenever the data is deserialized, cloned or read from XML.
' The outer DataSet creates its table in InitClass and keeps a reference to it in a field.
' InitVars re-points that field, and the table's cached column fields, at whatever tables and
' columns are currently in the collections. Each row property reads through those cached columns,
' so InitVars must run after any step that replaces tables or columns. Row events from the table
' are raised again as typed events that carry a TblHistoricoNivelSeguridadRow.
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
 Global.System.Xml.Serialization.XmlRootAttribute("DsHistoricoNivelSeguridad"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DsHistoricoNivelSeguridad
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed handle to the single table. It is set by InitClass and refreshed by InitVars, and it
    ''' is Nothing when the table is missing from Tables, for example after a deserialized schema
    ''' that lacks it.
    ''' </summary>
    Private tableTblHistoricoNivelSeguridad As TblHistoricoNivelSeguridadDataTable
    
    ''' <summary>
    ''' Backing store for the SchemaSerializationMode override. It starts at IncludeSchema,
    ''' InitClass sets it to that same value again, and Clone copies it to the new instance.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds the schema inside BeginInit/EndInit, then hooks SchemaChanged to both collections.
    ''' InitClass runs before the hook is attached, so the initial Tables.Add never reaches
    ''' SchemaChanged, and SchemaChanged only acts on removals anyway.
    ''' </summary>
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
    
    ''' <summary>
    ''' Deserialization constructor. Passing False to the base constructor skips building the
    ''' schema, so this constructor restores it either from a binary payload or from the XML schema
    ''' string stored in the serialization info.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' In binary form the base class has already restored the tables, and the table's own
        ' deserialization constructor has already bound its column fields. InitVars(False)
        ' therefore only re-points the table field.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returns early so the binary payload is not also parsed as XML. The handlers are
            ' attached here because the shared code at the end of the constructor is skipped.
            Return
        End If
        ' The schema travels as a string under the "XmlSchema" key, and it is read on both
        ' branches below.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is parsed into a plain DataSet first. Its table is then
        ' wrapped by the typed copy constructor, which copies only table-level settings and no
        ' columns. The Merge below adds the columns to the typed table.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the incoming schema has no table of that name, nothing is added, and InitVars
            ' later leaves the table field as Nothing.
            If (Not (ds.Tables("TblHistoricoNivelSeguridad")) Is Nothing) Then
                MyBase.Tables.Add(New TblHistoricoNivelSeguridadDataTable(ds.Tables("TblHistoricoNivelSeguridad")))
            End If
            ' Dataset-level settings are copied from the parsed schema, so the typed instance
            ' matches what was serialized rather than the values InitClass would set.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets Merge create the columns on the empty typed table. This
            ' has to happen before InitVars, or the column fields would all resolve to Nothing.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' When the schema is excluded, it is read straight into this instance. This branch
            ' does not call InitVars.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only now, after the schema on either branch exists, because the data
        ' needs the columns in place to land in.
        Me.GetSerializationData(info, context)
        ' The handlers are attached last, so the schema building above runs without them.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Exposes the cached typed table. It returns Nothing if InitVars found no table of that name.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TblHistoricoNivelSeguridad() As TblHistoricoNivelSeguridadDataTable
        Get
            Return Me.tableTblHistoricoNivelSeguridad
        End Get
    End Property
    
    ''' <summary>
    ''' The override stores the mode in a local field. This lets Clone and InitClass set it and
    ''' makes the value visible to the designer.
    ''' </summary>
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
    
    ''' <summary>
    ''' Shadows the base collection only to hide it from designer serialization. The same base
    ''' collection is returned unchanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Hidden from designer serialization in the same way as Tables. It returns the base relation
    ''' collection, which this dataset leaves empty.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' A hook the base DataSet calls when it needs the typed schema rebuilt. It repeats the
    ''' constructor's InitClass inside BeginInit/EndInit but does not attach the SchemaChanged
    ''' handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base Clone copies the schema into a new instance of this type. InitVars then points the
    ''' clone's typed fields at the clone's own tables, and the serialization mode is carried across
    ''' by hand.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsHistoricoNivelSeguridad = CType(MyBase.Clone,DsHistoricoNivelSeguridad)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps the designer from writing the table collection into code, since
    ''' InitClass creates the table itself.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Relations are likewise left out of designer serialization. InitClass defines none.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reads this dataset back from XML. It mirrors the deserialization constructor, except the
    ''' source is an XmlReader holding both schema and data.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops the current tables and data before the new content is read. Removing the
            ' table fires SchemaChanged, which briefly sets the table field to Nothing until
            ' InitVars below runs.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' A plain DataSet reads the whole document, schema and rows. The typed wrapper and the
            ' Merge then move both into this instance.
            ds.ReadXml(reader)
            If (Not (ds.Tables("TblHistoricoNivelSeguridad")) Is Nothing) Then
                MyBase.Tables.Add(New TblHistoricoNivelSeguridadDataTable(ds.Tables("TblHistoricoNivelSeguridad")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add brings in the columns and the rows together, so
            ' no separate data load follows on this branch.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an inline schema, the XML is read into the existing typed table. InitVars
            ' then rebinds in case reading changed the tables.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Turns this dataset's schema into an XmlSchema object by writing it to memory and parsing it
    ''' back.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream, because the writer leaves its position at the end and XmlSchema.Read
        ' would otherwise find nothing to read.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Convenience overload that rebinds both the table field and the table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks the table up by name. If it is absent the field becomes Nothing. If a table of that
    ''' name exists but is not the typed class, CType raises InvalidCastException.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTblHistoricoNivelSeguridad = CType(MyBase.Tables("TblHistoricoNivelSeguridad"),TblHistoricoNivelSeguridadDataTable)
        ' The column fields are refreshed only when asked and only when a typed table was found.
        ' The binary deserialization path passes False because the table rebinds its own columns.
        If (initTable = true) Then
            If (Not (Me.tableTblHistoricoNivelSeguridad) Is Nothing) Then
                Me.tableTblHistoricoNivelSeguridad.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the dataset name, prefix, namespace, constraint enforcement and serialization mode. It
    ''' then creates the typed table and adds it, so the field and the collection hold the same
    ''' instance.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsHistoricoNivelSeguridad"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsHistoricoNivelSeguridad.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblHistoricoNivelSeguridad = New TblHistoricoNivelSeguridadDataTable()
        MyBase.Tables.Add(Me.tableTblHistoricoNivelSeguridad)
    End Sub
    
    ''' <summary>
    ''' Keeps the designer from serializing the table property. Only the designer calls this by its
    ''' naming convention.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblHistoricoNivelSeguridad() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Only removals need handling. After Tables.Remove of the typed table, InitVars sets the field
    ''' to Nothing, so the property no longer returns a table that has been detached.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider for the dataset type, named in XmlSchemaProviderAttribute. It returns a
    ''' complex type holding one xs:any in the dataset's namespace, and it registers the full
    ''' dataset schema in xs unless an equal schema is already there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance supplies the namespace and the serialized schema. Creating it runs
        ' the full constructor and InitClass.
        Dim ds As DsHistoricoNivelSeguridad = New DsHistoricoNivelSeguridad()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Each existing schema under the same target namespace is written out and compared with
        ' this one, length first and then byte by byte. This avoids adding a duplicate that would
        ' make the schema set conflict.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' SetLength(0) empties the reused buffer, so each candidate is compared alone
                    ' and not appended after the previous one.
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The empty loop body is intended: the condition reads one byte from each
                        ' stream and stops at the first unequal pair or at the end of s1.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Reaching the end of s1 is taken as a match, so the type is returned
                        ' without adding the schema again.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Both streams are closed on every exit, including the early Return inside the
                ' loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the namespace was absent or no stored schema matched, so the dataset schema
        ' is added to the set.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events on the table. The argument carries the typed
    ''' row and the DataRowAction.
    ''' </summary>
    Public Delegate Sub TblHistoricoNivelSeguridadRowChangeEventHandler(ByVal sender As Object, ByVal e As TblHistoricoNivelSeguridadRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TblHistoricoNivelSeguridadDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached column handles read by every row property. InitClass sets them when it creates
        ''' the columns, and InitVars sets them by name lookup when the columns already exist, as
        ''' after deserialization, Clone or Merge.
        ''' </summary>
        Private columnidHistoricoNivelSeguridad As Global.System.Data.DataColumn
        
        Private columnidPlanAuditoria As Global.System.Data.DataColumn
        
        Private columnidEmpresaAuditada As Global.System.Data.DataColumn
        
        Private columnpuntajeObtenido As Global.System.Data.DataColumn
        
        Private columnporcentajeObtenido As Global.System.Data.DataColumn
        
        Private columnranking As Global.System.Data.DataColumn
        
        Private columnpuntajeMaximoPosible As Global.System.Data.DataColumn
        
        Private columnidNivelSeguridad As Global.System.Data.DataColumn
        
        Private columnnombreEmpresa As Global.System.Data.DataColumn
        
        Private columnponderacion As Global.System.Data.DataColumn
        
        Private columnidTrabajoAuditoria As Global.System.Data.DataColumn
        
        Private columnidEmpresaAuditora As Global.System.Data.DataColumn
        
        Private columnidEmpresa As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates the table with its fixed name and all 13 columns. InitClass runs inside
        ''' BeginInit/EndInit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblHistoricoNivelSeguridad"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copy constructor used while deserializing. It takes only table-level settings and no
        ''' columns or rows. The source must belong to a DataSet, because its settings are compared
        ''' against table.DataSet.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when the source overrides its
            ' dataset's value, so otherwise this table keeps inheriting the value from whatever
            ' dataset it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString text, the culture name, rather than by object
            ' identity.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores columns and rows from the serialized form. InitVars then
        ''' binds the cached column fields to them by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Each column property returns a cached DataColumn field and is Nothing if InitVars found
        ''' no column of that name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idHistoricoNivelSeguridadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidHistoricoNivelSeguridad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idPlanAuditoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidPlanAuditoria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaAuditadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresaAuditada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property puntajeObtenidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpuntajeObtenido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property porcentajeObtenidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnporcentajeObtenido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rankingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnranking
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property puntajeMaximoPosibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpuntajeMaximoPosible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idNivelSeguridadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidNivelSeguridad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nombreEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ponderacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnponderacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTrabajoAuditoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTrabajoAuditoria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaAuditoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresaAuditora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresa
            End Get
        End Property
        
        ''' <summary>
        ''' Number of rows currently in the collection. It is hidden from the property browser.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexed access cast to the typed row. An index outside 0 to Count-1 raises the exception
        ''' that Rows throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblHistoricoNivelSeguridadRow
            Get
                Return CType(Me.Rows(index),TblHistoricoNivelSeguridadRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed events raised from the OnRow* overrides below, each after the matching base event.
        ''' </summary>
        Public Event TblHistoricoNivelSeguridadRowChanging As TblHistoricoNivelSeguridadRowChangeEventHandler
        
        Public Event TblHistoricoNivelSeguridadRowChanged As TblHistoricoNivelSeguridadRowChangeEventHandler
        
        Public Event TblHistoricoNivelSeguridadRowDeleting As TblHistoricoNivelSeguridadRowChangeEventHandler
        
        Public Event TblHistoricoNivelSeguridadRowDeleted As TblHistoricoNivelSeguridadRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row that was already built. The row must come from this table's NewRow, or
        ''' Rows.Add rejects it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblHistoricoNivelSeguridadRow(ByVal row As TblHistoricoNivelSeguridadRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and attaches a row in one call, then returns it already added to Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblHistoricoNivelSeguridadRow( _
                    ByVal idHistoricoNivelSeguridad As Integer,  _
                    ByVal idPlanAuditoria As Integer,  _
                    ByVal idEmpresaAuditada As Integer,  _
                    ByVal puntajeObtenido As Decimal,  _
                    ByVal porcentajeObtenido As Decimal,  _
                    ByVal ranking As Integer,  _
                    ByVal puntajeMaximoPosible As Decimal,  _
                    ByVal idNivelSeguridad As Integer,  _
                    ByVal nombreEmpresa As String,  _
                    ByVal ponderacion As Decimal,  _
                    ByVal idTrabajoAuditoria As Integer,  _
                    ByVal idEmpresaAuditora As Integer,  _
                    ByVal idEmpresa As Integer) As TblHistoricoNivelSeguridadRow
            Dim rowTblHistoricoNivelSeguridadRow As TblHistoricoNivelSeguridadRow = CType(Me.NewRow,TblHistoricoNivelSeguridadRow)
            ' Array positions follow the column order created in InitClass. For example,
            ' puntajeObtenido at index 3 lands in the fourth column and nombreEmpresa at index 8
            ' lands in the ninth. Reordering the parameters or the columns would swap values
            ' between columns.
            Dim columnValuesArray() As Object = New Object() {idHistoricoNivelSeguridad, idPlanAuditoria, idEmpresaAuditada, puntajeObtenido, porcentajeObtenido, ranking, puntajeMaximoPosible, idNivelSeguridad, nombreEmpresa, ponderacion, idTrabajoAuditoria, idEmpresaAuditora, idEmpresa}
            ' Setting ItemArray converts each value to its column's type. A value that cannot be
            ' converted makes this call throw before the row is added.
            rowTblHistoricoNivelSeguridadRow.ItemArray = columnValuesArray
            ' The row is attached only after every field is filled, so the change events see a
            ' complete row.
            Me.Rows.Add(rowTblHistoricoNivelSeguridadRow)
            Return rowTblHistoricoNivelSeguridadRow
        End Function
        
        ''' <summary>
        ''' Enumerates the base row collection, so each item is a typed row returned as Object and
        ''' callers must cast it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone creates the copy through CreateInstance. InitVars then binds the copy's
        ''' column fields to its own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblHistoricoNivelSeguridadDataTable = CType(MyBase.Clone,TblHistoricoNivelSeguridadDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets the base class create copies of this table as the typed class instead of a plain
        ''' DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblHistoricoNivelSeguridadDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds all 13 fields by column name. A name that is not present leaves that field as
        ''' Nothing, and any row property using it would then fail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidHistoricoNivelSeguridad = MyBase.Columns("idHistoricoNivelSeguridad")
            Me.columnidPlanAuditoria = MyBase.Columns("idPlanAuditoria")
            Me.columnidEmpresaAuditada = MyBase.Columns("idEmpresaAuditada")
            Me.columnpuntajeObtenido = MyBase.Columns("puntajeObtenido")
            Me.columnporcentajeObtenido = MyBase.Columns("porcentajeObtenido")
            Me.columnranking = MyBase.Columns("ranking")
            Me.columnpuntajeMaximoPosible = MyBase.Columns("puntajeMaximoPosible")
            Me.columnidNivelSeguridad = MyBase.Columns("idNivelSeguridad")
            Me.columnnombreEmpresa = MyBase.Columns("nombreEmpresa")
            Me.columnponderacion = MyBase.Columns("ponderacion")
            Me.columnidTrabajoAuditoria = MyBase.Columns("idTrabajoAuditoria")
            Me.columnidEmpresaAuditora = MyBase.Columns("idEmpresaAuditora")
            Me.columnidEmpresa = MyBase.Columns("idEmpresa")
        End Sub
        
        ''' <summary>
        ''' Defines the 13 columns with their .NET types. The order they are added in is the
        ''' ItemArray order used by AddTblHistoricoNivelSeguridadRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidHistoricoNivelSeguridad = New Global.System.Data.DataColumn("idHistoricoNivelSeguridad", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidHistoricoNivelSeguridad)
            Me.columnidPlanAuditoria = New Global.System.Data.DataColumn("idPlanAuditoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidPlanAuditoria)
            Me.columnidEmpresaAuditada = New Global.System.Data.DataColumn("idEmpresaAuditada", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresaAuditada)
            Me.columnpuntajeObtenido = New Global.System.Data.DataColumn("puntajeObtenido", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpuntajeObtenido)
            Me.columnporcentajeObtenido = New Global.System.Data.DataColumn("porcentajeObtenido", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporcentajeObtenido)
            Me.columnranking = New Global.System.Data.DataColumn("ranking", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnranking)
            Me.columnpuntajeMaximoPosible = New Global.System.Data.DataColumn("puntajeMaximoPosible", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpuntajeMaximoPosible)
            Me.columnidNivelSeguridad = New Global.System.Data.DataColumn("idNivelSeguridad", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidNivelSeguridad)
            Me.columnnombreEmpresa = New Global.System.Data.DataColumn("nombreEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreEmpresa)
            Me.columnponderacion = New Global.System.Data.DataColumn("ponderacion", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnponderacion)
            Me.columnidTrabajoAuditoria = New Global.System.Data.DataColumn("idTrabajoAuditoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTrabajoAuditoria)
            Me.columnidEmpresaAuditora = New Global.System.Data.DataColumn("idEmpresaAuditora", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresaAuditora)
            Me.columnidEmpresa = New Global.System.Data.DataColumn("idEmpresa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresa)
            ' Only nombreEmpresa gets a default, the empty string. New rows therefore read as
            ' empty text for it, while the other columns start as DBNull until they are set.
            Me.columnnombreEmpresa.DefaultValue = CType("",String)
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row that uses the column defaults. It joins the table only
        ''' through AddTblHistoricoNivelSeguridadRow or Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblHistoricoNivelSeguridadRow() As TblHistoricoNivelSeguridadRow
            Return CType(Me.NewRow,TblHistoricoNivelSeguridadRow)
        End Function
        
        ''' <summary>
        ''' NewRow calls this factory, and it is why every row in this table is a
        ''' TblHistoricoNivelSeguridadRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblHistoricoNivelSeguridadRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type this table produces.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblHistoricoNivelSeguridadRow)
        End Function
        
        ''' <summary>
        ''' The base event runs first. The typed event is raised only when there are subscribers, so
        ''' no event argument object is created otherwise.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblHistoricoNivelSeguridadRowChangedEvent) Is Nothing) Then
                RaiseEvent TblHistoricoNivelSeguridadRowChanged(Me, New TblHistoricoNivelSeguridadRowChangeEvent(CType(e.Row,TblHistoricoNivelSeguridadRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a change is committed, so a handler that throws can stop the change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblHistoricoNivelSeguridadRowChangingEvent) Is Nothing) Then
                RaiseEvent TblHistoricoNivelSeguridadRowChanging(Me, New TblHistoricoNivelSeguridadRowChangeEvent(CType(e.Row,TblHistoricoNivelSeguridadRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after a row has been deleted. The row is still passed to handlers, although its
        ''' current values can no longer be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblHistoricoNivelSeguridadRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblHistoricoNivelSeguridadRowDeleted(Me, New TblHistoricoNivelSeguridadRowChangeEvent(CType(e.Row,TblHistoricoNivelSeguridadRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before deletion, while the row's values can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblHistoricoNivelSeguridadRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblHistoricoNivelSeguridadRowDeleting(Me, New TblHistoricoNivelSeguridadRowChangeEvent(CType(e.Row,TblHistoricoNivelSeguridadRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection entirely, unlike Delete, which only marks it as
        ''' deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblHistoricoNivelSeguridadRow(ByVal row As TblHistoricoNivelSeguridadRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for the table type. It declares an optional repeating lax xs:any for an
        ''' inline XML Schema, followed by one required lax xs:any for the DiffGram. It fixes the
        ''' namespace and tableTypeName attributes, and it registers the dataset schema using the
        ''' same duplicate check as the dataset provider.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsHistoricoNivelSeguridad = New DsHistoricoNivelSeguridad()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is the value the schema object model uses for unbounded
            ' occurrences.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 makes the DiffGram element required, unlike the optional inline schema
            ' before it.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TblHistoricoNivelSeguridadDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The dataset schema is added only when no stored schema under its namespace compares
            ' equal, using the same length and byte-by-byte comparison as GetTypedDataSetSchema.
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
                            
                            ' The empty loop advances both streams until the bytes differ or s1
                            ' runs out. Reaching the end of s1 counts as a match.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Both buffers are closed whether the method returns early or not.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Registers the schema when nothing equal was found.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblHistoricoNivelSeguridadRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed handle to the owning table, taken once in the constructor. Every property reaches
        ''' its column through it.
        ''' </summary>
        Private tableTblHistoricoNivelSeguridad As TblHistoricoNivelSeguridadDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblHistoricoNivelSeguridad = CType(Me.Table,TblHistoricoNivelSeguridadDataTable)
        End Sub
        
        ''' <summary>
        ''' Each getter casts the stored value to the column type. A DBNull value raises
        ''' InvalidCastException, which is rethrown as StrongTypingException with a Spanish message
        ''' saying the column is DBNull. Callers should check IsidHistoricoNivelSeguridadNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idHistoricoNivelSeguridad() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.idHistoricoNivelSeguridadColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idHistoricoNivelSeguridad' de la tabla 'TblHistoricoNivelSe"& _ 
                            "guridad' es DBNull.", e)
                End Try
            End Get
            Set
                ' Assignment goes through the base indexer, so the column's type conversion
                ' applies, and the table's RowChanging and RowChanged events fire if the row is
                ' attached.
                Me(Me.tableTblHistoricoNivelSeguridad.idHistoricoNivelSeguridadColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same DBNull behaviour as the other getters. A new row holds DBNull here until it is set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idPlanAuditoria() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.idPlanAuditoriaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idPlanAuditoria' de la tabla 'TblHistoricoNivelSeguridad' "& _ 
                            "es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.idPlanAuditoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresaAuditada() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.idEmpresaAuditadaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaAuditada' de la tabla 'TblHistoricoNivelSeguridad"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.idEmpresaAuditadaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal column. The cast fails on DBNull, so an unset score surfaces as
        ''' StrongTypingException rather than as zero.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property puntajeObtenido() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.puntajeObtenidoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeObtenido' de la tabla 'TblHistoricoNivelSeguridad' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.puntajeObtenidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property porcentajeObtenido() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.porcentajeObtenidoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'porcentajeObtenido' de la tabla 'TblHistoricoNivelSeguridad"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.porcentajeObtenidoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer column. Like the others it has no default, so reading it before assigning it
        ''' throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ranking() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.rankingColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ranking' de la tabla 'TblHistoricoNivelSeguridad' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.rankingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property puntajeMaximoPosible() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.puntajeMaximoPosibleColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeMaximoPosible' de la tabla 'TblHistoricoNivelSegurid"& _ 
                            "ad' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.puntajeMaximoPosibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idNivelSeguridad() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.idNivelSeguridadColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idNivelSeguridad' de la tabla 'TblHistoricoNivelSeguridad' "& _ 
                            "es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.idNivelSeguridadColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Thanks to the empty-string default, a new row reads as empty here without throwing. It
        ''' throws only after SetnombreEmpresaNull or after loading a DBNull value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.nombreEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreEmpresa' de la tabla 'TblHistoricoNivelSeguridad' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.nombreEmpresaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal column. It behaves like the other numeric columns: DBNull on read raises
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ponderacion() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.ponderacionColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ponderacion' de la tabla 'TblHistoricoNivelSeguridad' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.ponderacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTrabajoAuditoria() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.idTrabajoAuditoriaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idTrabajoAuditoria' de la tabla 'TblHistoricoNivelSeguridad"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.idTrabajoAuditoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresaAuditora() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.idEmpresaAuditoraColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaAuditora' de la tabla 'TblHistoricoNivelSeguridad"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.idEmpresaAuditoraColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last column in ItemArray order, position 12.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresa() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoNivelSeguridad.idEmpresaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresa' de la tabla 'TblHistoricoNivelSeguridad' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoNivelSeguridad.idEmpresaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each Is...Null and Set...Null pair lets callers test or clear a column without going
        ''' through the throwing getter. Setting DBNull raises the same change events as any other
        ''' assignment.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidHistoricoNivelSeguridadNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.idHistoricoNivelSeguridadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidHistoricoNivelSeguridadNull()
            Me(Me.tableTblHistoricoNivelSeguridad.idHistoricoNivelSeguridadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidPlanAuditoriaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.idPlanAuditoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidPlanAuditoriaNull()
            Me(Me.tableTblHistoricoNivelSeguridad.idPlanAuditoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaAuditadaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.idEmpresaAuditadaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaAuditadaNull()
            Me(Me.tableTblHistoricoNivelSeguridad.idEmpresaAuditadaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspuntajeObtenidoNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.puntajeObtenidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpuntajeObtenidoNull()
            Me(Me.tableTblHistoricoNivelSeguridad.puntajeObtenidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsporcentajeObtenidoNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.porcentajeObtenidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetporcentajeObtenidoNull()
            Me(Me.tableTblHistoricoNivelSeguridad.porcentajeObtenidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrankingNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.rankingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrankingNull()
            Me(Me.tableTblHistoricoNivelSeguridad.rankingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspuntajeMaximoPosibleNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.puntajeMaximoPosibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpuntajeMaximoPosibleNull()
            Me(Me.tableTblHistoricoNivelSeguridad.puntajeMaximoPosibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidNivelSeguridadNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.idNivelSeguridadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidNivelSeguridadNull()
            Me(Me.tableTblHistoricoNivelSeguridad.idNivelSeguridadColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for nombreEmpresa. It is False on a fresh row because of the empty-string
        ''' default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.nombreEmpresaColumn)
        End Function
        
        ''' <summary>
        ''' Replaces the empty-string default with DBNull, after which reading nombreEmpresa throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreEmpresaNull()
            Me(Me.tableTblHistoricoNivelSeguridad.nombreEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsponderacionNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.ponderacionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetponderacionNull()
            Me(Me.tableTblHistoricoNivelSeguridad.ponderacionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidTrabajoAuditoriaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.idTrabajoAuditoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidTrabajoAuditoriaNull()
            Me(Me.tableTblHistoricoNivelSeguridad.idTrabajoAuditoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaAuditoraNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.idEmpresaAuditoraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaAuditoraNull()
            Me(Me.tableTblHistoricoNivelSeguridad.idEmpresaAuditoraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoNivelSeguridad.idEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaNull()
            Me(Me.tableTblHistoricoNivelSeguridad.idEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblHistoricoNivelSeguridadRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action captured when the table raises a typed event. They are read-only once
        ''' constructed.
        ''' </summary>
        Private eventRow As TblHistoricoNivelSeguridadRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblHistoricoNivelSeguridadRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblHistoricoNivelSeguridadRow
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
