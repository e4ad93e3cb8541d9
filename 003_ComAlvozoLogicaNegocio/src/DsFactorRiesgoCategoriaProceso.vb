' Keeps rows of one table with six numeric columns (five Integer, one Decimal) in memory, with
' typed row access, typed row events, and support for both XML and binary serialization. The outer
' DataSet builds its table in InitClass, and the table builds its columns in its own InitClass.
' When the schema arrives another way (clone, deserialization, an XML read, or removal of a
' table), InitVars re-points the cached table and column fields at whatever the collections hold
' under those names. Rows reach their values only through those cached column fields, so the
' fields must be bound before any row property is read or written. The two shared schema functions
' supply XSD types for XML serialization. They add the dataset schema to the caller's schema set
' only when an identical copy is not already there.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DsFactorRiesgoCategoriaProceso"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DsFactorRiesgoCategoriaProceso
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the only table, set by InitClass for a new instance and by InitVars
    ''' after clone or deserialization. It becomes Nothing if the tables collection holds no table
    ''' under that name, for example after the table is removed.
    ''' </summary>
    Private tableTblFactorRiesgoCategoria As TblFactorRiesgoCategoriaDataTable
    
    ''' <summary>
    ''' Backing field for SchemaSerializationMode. It starts as IncludeSchema, and InitClass sets
    ''' the same value again. Clone copies it explicitly, because it lives in this class rather than
    ''' in the base schema.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket the schema build so the table and columns are added as one
        ' initialization step.
        Me.BeginInit
        Me.InitClass
        ' The handlers are attached only after InitClass has added the table, so that addition is
        ' never seen by SchemaChanged. SchemaChanged reacts only to removals anyway.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The false argument tells the base constructor not to build the schema itself; this
        ' constructor builds it below from the serialized data.
        MyBase.New(info, context, false)
        ' In the binary format the base has already restored the tables, each through the table's
        ' own deserialization constructor, which binds its column fields. So InitVars(false) only
        ' re-points the table field here.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema arrives as XSD text stored under the "XmlSchema" entry and is parsed in
        ' either branch below.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the XSD is parsed into a scratch DataSet. Its table is replaced by a
        ' typed table added first, and then Merge copies the columns into it. Adding the typed
        ' table before Merge matters: Merge matches tables by name, so otherwise it would add a
        ' plain DataTable that the cast in InitVars could not accept.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TblFactorRiesgoCategoria")) Is Nothing) Then
                ' The copy constructor copies only table-level settings. Columns come from the
                ' Merge below, which uses MissingSchemaAction.Add to create each column missing
                ' from the typed table.
                MyBase.Tables.Add(New TblFactorRiesgoCategoriaDataTable(ds.Tables("TblFactorRiesgoCategoria")))
            End If
            ' Dataset-level settings are copied from the parsed schema before the merge, so
            ' EnforceConstraints and CaseSensitive apply while columns are added.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Merge creates the columns after the typed table exists, so InitVars (with initTable
            ' true) must run afterwards to bind the column fields as well as the table field.
            Me.InitVars
        Else
            ' In the other mode the XSD is read straight into this instance, with no scratch
            ' DataSet and no typed-table substitution.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, since the rows need their columns
        ' to exist.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, so the tables and columns added during deserialization do
        ' not trigger SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TblFactorRiesgoCategoria() As TblFactorRiesgoCategoriaDataTable
        Get
            Return Me.tableTblFactorRiesgoCategoria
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
    
    ''' <summary>
    ''' Tables and Relations shadow the base properties only to hide them from designer
    ''' serialization. They return the same base collections, in line with ShouldSerializeTables and
    ''' ShouldSerializeRelations returning false.
    ''' </summary>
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
    
    ''' <summary>
    ''' Rebuilds the default schema through InitClass inside BeginInit and EndInit, as the public
    ''' constructor does. Unlike that constructor, it attaches no SchemaChanged handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone copies the schema but not this class's own fields. InitVars therefore
        ' binds the clone's table and column fields to the clone's own collections, and the
        ' serialization mode is copied by hand.
        Dim cln As DsFactorRiesgoCategoriaProceso = CType(MyBase.Clone,DsFactorRiesgoCategoriaProceso)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning false keeps the tables collection from being written by designer serialization,
    ''' since InitClass recreates the table on construction.
    ''' </summary>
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
            ' Reset removes the table built by the constructor, so the typed table added below is
            ' the only one with that name when Merge runs.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TblFactorRiesgoCategoria")) Is Nothing) Then
                MyBase.Tables.Add(New TblFactorRiesgoCategoriaDataTable(ds.Tables("TblFactorRiesgoCategoria")))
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
            ' Without an included schema, the XML is read into the existing schema, and InitVars
            ' re-binds the fields afterwards in case the read changed the collections.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Writes this instance's schema as XSD into memory and parses it back as an XmlSchema
        ' object. That object is what the schema provider functions add to the caller's schema
        ' set.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The write leaves the stream at its end, so it is rewound to 0; without this the reader
        ' would find no content to parse.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTblFactorRiesgoCategoria = CType(MyBase.Tables("TblFactorRiesgoCategoria"),TblFactorRiesgoCategoriaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblFactorRiesgoCategoria) Is Nothing) Then
                Me.tableTblFactorRiesgoCategoria.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsFactorRiesgoCategoriaProceso"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsFactorRiesgoCategoriaProceso.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblFactorRiesgoCategoria = New TblFactorRiesgoCategoriaDataTable()
        MyBase.Tables.Add(Me.tableTblFactorRiesgoCategoria)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblFactorRiesgoCategoria() As Boolean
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
        Dim ds As DsFactorRiesgoCategoriaProceso = New DsFactorRiesgoCategoriaProceso()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' A fresh instance is built only to obtain the default schema, so the result does not
        ' depend on any existing instance's state.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' If schemas already exist for the same target namespace, each one is compared byte for
        ' byte with this schema, so an identical copy is not added twice.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' s1 holds this schema's serialized bytes for the whole loop. s2 is refilled for
                ' each candidate.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' Truncating s2 before each write drops bytes left over from a longer earlier
                    ' candidate, which would otherwise spoil both the length check and the
                    ' comparison.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Schemas of different lengths cannot be identical, so the byte loop runs only
                    ' on equal lengths. This also guarantees s2 is not exhausted before s1.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop reads one byte from each stream per pass and stops at the first
                        ' mismatch or at the end of s1. For two 500-byte schemas that differ at
                        ' byte index 120, it stops with s1.Position at 121.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' The position reaches the length only when every byte matched. In that
                        ' case the existing schema is reused and nothing is added.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Both streams are closed whether the function returns from inside the loop or
                ' falls through to the add below.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no schema with that target namespace exists or none matched byte for byte.
        ' A differing schema with the same namespace therefore gets this one added beside it.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events of the table class.
    ''' </summary>
    Public Delegate Sub TblFactorRiesgoCategoriaRowChangeEventHandler(ByVal sender As Object, ByVal e As TblFactorRiesgoCategoriaRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TblFactorRiesgoCategoriaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Six cached column references, bound by InitClass for a new table or by InitVars (by
        ''' column name) otherwise. The column properties and every row accessor read these fields.
        ''' </summary>
        Private columnidFactorRiesgoCategoria As Global.System.Data.DataColumn
        
        Private columnidFactorRiesgo As Global.System.Data.DataColumn
        
        Private columnidModeloCategoria As Global.System.Data.DataColumn
        
        Private columnpesoCategoriaFactor As Global.System.Data.DataColumn
        
        Private columnidTipoAuditoria As Global.System.Data.DataColumn
        
        Private columnpesoFactor As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The name is set before InitClass, so the columns are created inside a table that
            ' already carries the name that the dataset's by-name lookups expect.
            Me.TableName = "TblFactorRiesgoCategoria"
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
            ' Locales are compared by their string names rather than by reference.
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
            ' The base restores columns and rows from the serialized data, and InitVars then binds
            ' the column fields by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idFactorRiesgoCategoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidFactorRiesgoCategoria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idFactorRiesgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidFactorRiesgo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idModeloCategoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidModeloCategoria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pesoCategoriaFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpesoCategoriaFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTipoAuditoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTipoAuditoria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pesoFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpesoFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, which includes rows marked deleted but not yet
                ' accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblFactorRiesgoCategoriaRow
            Get
                ' Casts the row at that position. An index outside 0 to Count minus 1 makes the
                ' Rows indexer throw.
                Return CType(Me.Rows(index),TblFactorRiesgoCategoriaRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These four events are raised only from the OnRow overrides below, after the base
        ''' DataTable events have run.
        ''' </summary>
        Public Event TblFactorRiesgoCategoriaRowChanging As TblFactorRiesgoCategoriaRowChangeEventHandler
        
        Public Event TblFactorRiesgoCategoriaRowChanged As TblFactorRiesgoCategoriaRowChangeEventHandler
        
        Public Event TblFactorRiesgoCategoriaRowDeleting As TblFactorRiesgoCategoriaRowChangeEventHandler
        
        Public Event TblFactorRiesgoCategoriaRowDeleted As TblFactorRiesgoCategoriaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblFactorRiesgoCategoriaRow(ByVal row As TblFactorRiesgoCategoriaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblFactorRiesgoCategoriaRow(ByVal idFactorRiesgoCategoria As Integer, ByVal idFactorRiesgo As Integer, ByVal idModeloCategoria As Integer, ByVal pesoCategoriaFactor As Integer, ByVal idTipoAuditoria As Integer, ByVal pesoFactor As Decimal) As TblFactorRiesgoCategoriaRow
            Dim rowTblFactorRiesgoCategoriaRow As TblFactorRiesgoCategoriaRow = CType(Me.NewRow,TblFactorRiesgoCategoriaRow)
            Dim columnValuesArray() As Object = New Object() {idFactorRiesgoCategoria, idFactorRiesgo, idModeloCategoria, pesoCategoriaFactor, idTipoAuditoria, pesoFactor}
            ' The values are set before Rows.Add, so the add-time events and constraint checks see
            ' the complete row.
            rowTblFactorRiesgoCategoriaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblFactorRiesgoCategoriaRow)
            Return rowTblFactorRiesgoCategoriaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates the underlying Rows collection, so callers iterating with For Each
            ' receive DataRow objects that they cast to the typed row.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' As with the dataset, the base clone does not bind this class's column fields, so
            ' InitVars binds them to the clone's own columns.
            Dim cln As TblFactorRiesgoCategoriaDataTable = CType(MyBase.Clone,TblFactorRiesgoCategoriaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base DataTable calls this when it needs a new empty instance, as in Clone, so
            ' the copy is the typed table rather than a plain one.
            Return New TblFactorRiesgoCategoriaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidFactorRiesgoCategoria = MyBase.Columns("idFactorRiesgoCategoria")
            Me.columnidFactorRiesgo = MyBase.Columns("idFactorRiesgo")
            Me.columnidModeloCategoria = MyBase.Columns("idModeloCategoria")
            Me.columnpesoCategoriaFactor = MyBase.Columns("pesoCategoriaFactor")
            Me.columnidTipoAuditoria = MyBase.Columns("idTipoAuditoria")
            Me.columnpesoFactor = MyBase.Columns("pesoFactor")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidFactorRiesgoCategoria = New Global.System.Data.DataColumn("idFactorRiesgoCategoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidFactorRiesgoCategoria)
            Me.columnidFactorRiesgo = New Global.System.Data.DataColumn("idFactorRiesgo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidFactorRiesgo)
            Me.columnidModeloCategoria = New Global.System.Data.DataColumn("idModeloCategoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidModeloCategoria)
            Me.columnpesoCategoriaFactor = New Global.System.Data.DataColumn("pesoCategoriaFactor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpesoCategoriaFactor)
            Me.columnidTipoAuditoria = New Global.System.Data.DataColumn("idTipoAuditoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoAuditoria)
            Me.columnpesoFactor = New Global.System.Data.DataColumn("pesoFactor", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpesoFactor)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblFactorRiesgoCategoriaRow() As TblFactorRiesgoCategoriaRow
            ' The row is detached and belongs to no table's Rows until it is added. Its values
            ' start as DBNull.
            Return CType(Me.NewRow,TblFactorRiesgoCategoriaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow calls this, which is why the casts to the typed row in NewRow
            ' callers succeed.
            Return New TblFactorRiesgoCategoriaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblFactorRiesgoCategoriaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblFactorRiesgoCategoriaRowChangedEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoCategoriaRowChanged(Me, New TblFactorRiesgoCategoriaRowChangeEvent(CType(e.Row,TblFactorRiesgoCategoriaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblFactorRiesgoCategoriaRowChangingEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoCategoriaRowChanging(Me, New TblFactorRiesgoCategoriaRowChangeEvent(CType(e.Row,TblFactorRiesgoCategoriaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblFactorRiesgoCategoriaRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoCategoriaRowDeleted(Me, New TblFactorRiesgoCategoriaRowChangeEvent(CType(e.Row,TblFactorRiesgoCategoriaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblFactorRiesgoCategoriaRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoCategoriaRowDeleting(Me, New TblFactorRiesgoCategoriaRowChangeEvent(CType(e.Row,TblFactorRiesgoCategoriaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblFactorRiesgoCategoriaRow(ByVal row As TblFactorRiesgoCategoriaRow)
            ' Rows.Remove takes the row out of the table entirely instead of marking it deleted,
            ' so it no longer appears in the table's pending changes.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsFactorRiesgoCategoriaProceso = New DsFactorRiesgoCategoriaProceso()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue stands for an unbounded maximum occurrence count.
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
            ' The fixed value comes from a fresh dataset instance, so it is the namespace set by
            ' InitClass.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TblFactorRiesgoCategoriaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same duplicate check as the dataset's provider. An identical schema already in the
            ' set returns the type without adding, and any other case adds the schema.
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
    Public Class TblFactorRiesgoCategoriaRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning typed table, captured once when the row is built. Every accessor reads its
        ''' column fields, so those fields must be bound for the accessors to reach the right
        ''' columns.
        ''' </summary>
        Private tableTblFactorRiesgoCategoria As TblFactorRiesgoCategoriaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblFactorRiesgoCategoria = CType(Me.Table,TblFactorRiesgoCategoriaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idFactorRiesgoCategoria() As Integer
            Get
                ' A DBNull value cannot be cast to Integer. That InvalidCastException is rethrown
                ' as a StrongTypingException whose message names the column and table, with the
                ' cast error kept as the inner exception. Call IsidFactorRiesgoCategoriaNull first
                ' when the value may be missing.
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoCategoria.idFactorRiesgoCategoriaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idFactorRiesgoCategoria' de la tabla 'TblFactorRiesgoCategoria' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                ' The setter stores the value with no range check; SetidFactorRiesgoCategoriaNull
                ' is the way to clear it.
                Me(Me.tableTblFactorRiesgoCategoria.idFactorRiesgoCategoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idFactorRiesgo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoCategoria.idFactorRiesgoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idFactorRiesgo' de la tabla 'TblFactorRiesgoCategoria' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoCategoria.idFactorRiesgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idModeloCategoria() As Integer
            Get
                Try 
                    ' Same pattern as the other Integer accessors: DBNull surfaces as a
                    ' StrongTypingException, so check IsidModeloCategoriaNull first.
                    Return CType(Me(Me.tableTblFactorRiesgoCategoria.idModeloCategoriaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idModeloCategoria' de la tabla 'TblFactorRiesgoCategoria' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoCategoria.idModeloCategoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pesoCategoriaFactor() As Integer
            Get
                Try 
                    ' Read as an Integer even though pesoFactor is Decimal; a DBNull value throws
                    ' a StrongTypingException.
                    Return CType(Me(Me.tableTblFactorRiesgoCategoria.pesoCategoriaFactorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pesoCategoriaFactor' de la tabla 'TblFactorRiesgoCategoria' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoCategoria.pesoCategoriaFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoAuditoria() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoCategoria.idTipoAuditoriaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idTipoAuditoria' de la tabla 'TblFactorRiesgoCategoria' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoCategoria.idTipoAuditoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pesoFactor() As Decimal
            Get
                Try 
                    ' The only Decimal column. Fractional values such as 0.25 are kept exactly,
                    ' and DBNull raises the same StrongTypingException as the Integer accessors.
                    Return CType(Me(Me.tableTblFactorRiesgoCategoria.pesoFactorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pesoFactor' de la tabla 'TblFactorRiesgoCategoria' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoCategoria.pesoFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidFactorRiesgoCategoriaNull() As Boolean
            ' Checks for DBNull through the cached column, so it is safe to call before reading a
            ' value that may be missing.
            Return Me.IsNull(Me.tableTblFactorRiesgoCategoria.idFactorRiesgoCategoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidFactorRiesgoCategoriaNull()
            ' Stores DBNull, after which the matching getter throws until a value is set again.
            Me(Me.tableTblFactorRiesgoCategoria.idFactorRiesgoCategoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidFactorRiesgoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoCategoria.idFactorRiesgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidFactorRiesgoNull()
            ' Clears the value to DBNull; IsidFactorRiesgoNull then returns True.
            Me(Me.tableTblFactorRiesgoCategoria.idFactorRiesgoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidModeloCategoriaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoCategoria.idModeloCategoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidModeloCategoriaNull()
            Me(Me.tableTblFactorRiesgoCategoria.idModeloCategoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspesoCategoriaFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoCategoria.pesoCategoriaFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpesoCategoriaFactorNull()
            Me(Me.tableTblFactorRiesgoCategoria.pesoCategoriaFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidTipoAuditoriaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoCategoria.idTipoAuditoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidTipoAuditoriaNull()
            Me(Me.tableTblFactorRiesgoCategoria.idTipoAuditoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspesoFactorNull() As Boolean
            ' Returns True for a new row whose pesoFactor was never set, since the column has no
            ' default value.
            Return Me.IsNull(Me.tableTblFactorRiesgoCategoria.pesoFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpesoFactorNull()
            Me(Me.tableTblFactorRiesgoCategoria.pesoFactorColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblFactorRiesgoCategoriaRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The typed row the event refers to, fixed when the event args are created.
        ''' </summary>
        Private eventRow As TblFactorRiesgoCategoriaRow
        
        ''' <summary>
        ''' The DataRowAction copied from the underlying base event, such as Add, Change or Delete.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblFactorRiesgoCategoriaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblFactorRiesgoCategoriaRow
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
