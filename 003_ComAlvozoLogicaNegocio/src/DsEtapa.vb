' Holds an in-memory cache of one table, TblEtapa, with six typed columns: idEtapa and descripcion
' as strings, porcentaje and Horas as decimals, and idEmpresa and idEstudio as integers. The outer
' DataSet class builds the table in InitClass and keeps a reference to it in a field. InitVars
' reloads that field from the Tables collection by name whenever tables are rebuilt by
' deserialization, cloning, XML reading or removal. The table class keeps its column objects in
' fields the same way, and each row keeps a reference to its owning table, so every typed getter
' and setter goes through those stored columns. The schema provider methods register the dataset
' schema in an XmlSchemaSet unless an equal copy is already present there.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DsEtapa"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DsEtapa
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Reference to the TblEtapa table. InitClass sets it and InitVars refreshes it. Any path that
    ''' replaces the table without calling InitVars leaves this field pointing at a table that is no
    ''' longer in the dataset.
    ''' </summary>
    Private tabletblEtapa As tblEtapaDataTable
    
    ''' <summary>
    ''' Backing field for the overridden SchemaSerializationMode. InitClass assigns IncludeSchema
    ''' again, and Clone copies the value across.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds a fresh dataset. InitClass runs inside BeginInit/EndInit to create the table, then
    ''' SchemaChanged is hooked to both the Tables and Relations collections so that a later removal
    ''' refreshes the stored table reference.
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
    ''' Serialization constructor. For binary-serialized data it only reloads the table reference,
    ''' then hooks the handlers and returns early. Passing False to InitVars skips reloading the
    ''' table's column fields.
    ''' </summary>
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
        ' The XML schema text saved under the "XmlSchema" key drives the rebuild for the
        ' non-binary case.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is first read into a plain DataSet. A typed
        ' tblEtapaDataTable is built from its TblEtapa table, but that copy has no columns yet.
        ' Merge with MissingSchemaAction.Add then supplies the columns and relations, and InitVars
        ' stores the typed table and its columns.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TblEtapa")) Is Nothing) Then
                MyBase.Tables.Add(New tblEtapaDataTable(ds.Tables("TblEtapa")))
            End If
            ' Dataset-level settings come from the parsed schema rather than from InitClass, so
            ' values in the stream, including EnforceConstraints, take precedence.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' For ExcludeSchema the schema text is read directly into this instance.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded from info only after the schema exists above. The handlers are
        ' attached last, after the rebuild.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the stored field and does no lookup. It is Nothing when a deserialized or read
    ''' schema had no TblEtapa table, because InitVars then stores Nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblEtapa() As tblEtapaDataTable
        Get
            Return Me.tabletblEtapa
        End Get
    End Property
    
    ''' <summary>
    ''' Plain stored value with no validation. It decides which branch the serialization constructor
    ''' and ReadXmlSerializable take when reading back.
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
    ''' Returns the base collection unchanged. The Hidden attribute keeps the designer from
    ''' persisting it. Relations below follows the same pattern.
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
    ''' Rebuilds the default schema the same way the public constructor does, but it does not hook
    ''' SchemaChanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base Clone produces a DsEtapa with copied schema. Its stored table and column fields
    ''' must be reloaded through InitVars, or they would not refer to the clone's own table. The
    ''' serialization mode is copied explicitly.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsEtapa = CType(MyBase.Clone,DsEtapa)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False here, in ShouldSerializeRelations and in ShouldSerializetblEtapa stops
    ''' designer code from persisting the tables and relations.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reads XML into this dataset. Reset clears the existing tables first, so the incoming content
    ''' replaces the current schema instead of being added beside it. The IncludeSchema branch
    ''' repeats the typed-table substitution used by the serialization constructor.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TblEtapa")) Is Nothing) Then
                MyBase.Tables.Add(New tblEtapaDataTable(ds.Tables("TblEtapa")))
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
            ' Reads straight into this instance, then reloads the stored references. Without
            ' InitVars, tblEtapa would still return the table that Reset or the read replaced.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Writes this dataset's schema to an in-memory stream and parses it back as an XmlSchema.
    ''' Position must be rewound to 0 before reading, or the reader would start at the end of the
    ''' stream and find nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Refreshes both the dataset's table field and the table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' CType throws InvalidCastException if a table named TblEtapa exists but is a plain DataTable
    ''' rather than a tblEtapaDataTable. If no such table exists, the field becomes Nothing and the
    ''' column refresh is skipped.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabletblEtapa = CType(MyBase.Tables("TblEtapa"),tblEtapaDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblEtapa) Is Nothing) Then
                Me.tabletblEtapa.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the dataset-level name, prefix, namespace and constraint flag, then creates the typed
    ''' table, which adds its own six columns, and registers it. The name TblEtapa given in the
    ''' table constructor is the key that InitVars and the XML paths look up.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsEtapa"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsEtapa.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabletblEtapa = New tblEtapaDataTable()
        MyBase.Tables.Add(Me.tabletblEtapa)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetblEtapa() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Only Remove actions trigger a refresh, so removing TblEtapa sets the field to Nothing. The
    ''' paths in this class that add tables call InitVars themselves.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a complex type whose content is a single wildcard element in the dataset's
    ''' namespace. As a side effect it registers the dataset schema in xs. If xs already has schemas
    ''' for the same target namespace, each one is serialized and compared with this schema by the
    ''' byte loop below. A match returns without adding, so repeated calls do not register
    ''' duplicates.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DsEtapa = New DsEtapa()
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
                    ' s2 is truncated on each pass so that bytes from the previous candidate
                    ' schema cannot remain. Equal lengths are checked first so that the byte loop
                    ' only runs on plausible matches.
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Advances both streams together while their bytes agree and stops at the
                        ' first disagreement or at the end of s1. Only a position equal to the
                        ' length is treated as a match.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both streams on every exit, including the early Return
                ' inside the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the namespace was absent or no candidate matched.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four row events. The event arguments carry the typed row and the
    ''' DataRowAction.
    ''' </summary>
    Public Delegate Sub tblEtapaRowChangeEventHandler(ByVal sender As Object, ByVal e As tblEtapaRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblEtapaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column references for the six columns. InitClass fills them when the table is first
        ''' built, and InitVars fills them by name after cloning or deserialization. The row class
        ''' reads every value through these fields, so a column missing by name leaves its field
        ''' Nothing and breaks the matching row property.
        ''' </summary>
        Private columnidEtapa As Global.System.Data.DataColumn
        
        Private columndescripcion As Global.System.Data.DataColumn
        
        Private columnporcentaje As Global.System.Data.DataColumn
        
        Private columnHoras As Global.System.Data.DataColumn
        
        Private columnidEmpresa As Global.System.Data.DataColumn
        
        Private columnidEstudio As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Sets TableName before InitClass builds the columns. This name is the key the dataset's
        ''' InitVars and XML paths use.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblEtapa"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies only table-level settings from a table parsed out of a schema. No columns are
        ''' created here, because Merge adds them later. Case sensitivity, locale and namespace are
        ''' copied only when they differ from the source's dataset, while Prefix and MinimumCapacity
        ''' are always copied. table.DataSet is dereferenced, so the source table must belong to a
        ''' dataset.
        ''' </summary>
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
        
        ''' <summary>
        ''' After the base constructor deserializes the table, InitVars points the column fields at
        ''' the restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the stored column. The row class passes these to the DataRow indexer. The other
        ''' five column accessors work the same way.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEtapaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEtapa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descripcionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property porcentajeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnporcentaje
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HorasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoras
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEstudioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEstudio
            End Get
        End Property
        
        ''' <summary>
        ''' Count delegates to Rows, and Item casts the row at that index. An index outside 0 to
        ''' Count-1 throws from the Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tblEtapaRow
            Get
                Return CType(Me.Rows(index),tblEtapaRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These events are raised from the OnRow overrides below, after the base DataTable events.
        ''' </summary>
        Public Event tblEtapaRowChanging As tblEtapaRowChangeEventHandler
        
        Public Event tblEtapaRowChanged As tblEtapaRowChangeEventHandler
        
        Public Event tblEtapaRowDeleting As tblEtapaRowChangeEventHandler
        
        Public Event tblEtapaRowDeleted As tblEtapaRowChangeEventHandler
        
        ''' <summary>
        ''' The row must come from this table's NewtblEtapaRow. DataRowCollection.Add rejects a row
        ''' that belongs to another table or is already in this one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtblEtapaRow(ByVal row As tblEtapaRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' The array order must match the column order in InitClass, because ItemArray assigns by
        ''' position. For example, AddtblEtapaRow("E1", "x", 25.5D, 40D, 3, 7) stores 25.5 in
        ''' porcentaje and 7 in idEstudio. The row is filled while detached and added once.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtblEtapaRow(ByVal idEtapa As String, ByVal descripcion As String, ByVal porcentaje As Decimal, ByVal Horas As Decimal, ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As tblEtapaRow
            Dim rowtblEtapaRow As tblEtapaRow = CType(Me.NewRow,tblEtapaRow)
            Dim columnValuesArray() As Object = New Object() {idEtapa, descripcion, porcentaje, Horas, idEmpresa, idEstudio}
            rowtblEtapaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblEtapaRow)
            Return rowtblEtapaRow
        End Function
        
        ''' <summary>
        ''' Enumerates Rows, so For Each over the table yields the stored rows typed as Object. Each
        ''' one is a tblEtapaRow because NewRowFromBuilder creates them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' After the base copy, InitVars reloads the column fields by name so they refer to the
        ''' clone's current columns and not this table's columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tblEtapaDataTable = CType(MyBase.Clone,tblEtapaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base Clone and Copy call this to get an instance of the typed class. It returns a
        ''' table that already has its six columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tblEtapaDataTable()
        End Function
        
        ''' <summary>
        ''' Looks each column up by name. A name that is absent, for example from a read schema,
        ''' leaves that field Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidEtapa = MyBase.Columns("idEtapa")
            Me.columndescripcion = MyBase.Columns("descripcion")
            Me.columnporcentaje = MyBase.Columns("porcentaje")
            Me.columnHoras = MyBase.Columns("Horas")
            Me.columnidEmpresa = MyBase.Columns("idEmpresa")
            Me.columnidEstudio = MyBase.Columns("idEstudio")
        End Sub
        
        ''' <summary>
        ''' Column order here fixes the ItemArray positions that AddtblEtapaRow relies on. No column
        ''' sets AllowDBNull to False or a DefaultValue, and no key is defined, so every column
        ''' accepts DBNull and new rows start with DBNull in every field.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidEtapa = New Global.System.Data.DataColumn("idEtapa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEtapa)
            Me.columndescripcion = New Global.System.Data.DataColumn("descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcion)
            Me.columnporcentaje = New Global.System.Data.DataColumn("porcentaje", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporcentaje)
            Me.columnHoras = New Global.System.Data.DataColumn("Horas", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoras)
            Me.columnidEmpresa = New Global.System.Data.DataColumn("idEmpresa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresa)
            Me.columnidEstudio = New Global.System.Data.DataColumn("idEstudio", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEstudio)
            ' The typed class and member names are stored as extended properties of the table.
            Me.ExtendedProperties.Add("Generator_RowClassName", "tblEtapaRow")
            Me.ExtendedProperties.Add("Generator_RowEvArgName", "tblEtapaRowChangeEvent")
            Me.ExtendedProperties.Add("Generator_RowEvHandlerName", "tblEtapaRowChangeEventHandler")
            Me.ExtendedProperties.Add("Generator_TableClassName", "tblEtapaDataTable")
            Me.ExtendedProperties.Add("Generator_TablePropName", "tblEtapa")
            Me.ExtendedProperties.Add("Generator_TableVarName", "tabletblEtapa")
            Me.ExtendedProperties.Add("Generator_UserTableName", "TblEtapa")
        End Sub
        
        ''' <summary>
        ''' Returns a detached row with DBNull in every column. It becomes part of the table only
        ''' through AddtblEtapaRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtblEtapaRow() As tblEtapaRow
            Return CType(Me.NewRow,tblEtapaRow)
        End Function
        
        ''' <summary>
        ''' NewRow calls this hook, which is why every row in this table is a tblEtapaRow and the
        ''' casts in Item, the events and the row constructor succeed. GetRowType reports the same
        ''' type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tblEtapaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tblEtapaRow)
        End Function
        
        ''' <summary>
        ''' The base event fires first. The check on the event's hidden backing field skips building
        ''' the typed arguments when no handler is attached. The next three overrides follow the
        ''' same order.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblEtapaRowChangedEvent) Is Nothing) Then
                RaiseEvent tblEtapaRowChanged(Me, New tblEtapaRowChangeEvent(CType(e.Row,tblEtapaRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a change is committed to the row, so handlers see the row while it is
        ''' still being modified.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblEtapaRowChangingEvent) Is Nothing) Then
                RaiseEvent tblEtapaRowChanging(Me, New tblEtapaRowChangeEvent(CType(e.Row,tblEtapaRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires after a row is marked Deleted. Reading its current values in a handler throws
        ''' DeletedRowInaccessibleException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblEtapaRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblEtapaRowDeleted(Me, New tblEtapaRowChangeEvent(CType(e.Row,tblEtapaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblEtapaRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblEtapaRowDeleting(Me, New tblEtapaRowChangeEvent(CType(e.Row,tblEtapaRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely rather than marking it Deleted,
        ''' so no deletion remains in the table for later change tracking.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetblEtapaRow(ByVal row As tblEtapaRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Builds a type with two wildcards: an optional, unbounded, lax wildcard for schema
        ''' elements and a required, lax wildcard for the diffgram. Two fixed attributes give the
        ''' dataset namespace and the table class name. The dataset schema is then registered in xs
        ''' using the same check-before-add logic as GetTypedDataSetSchema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsEtapa = New DsEtapa()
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
            attribute2.FixedValue = "tblEtapaDataTable"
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
                        ' Clears the buffer on each candidate, as in the dataset version, before
                        ' serializing and comparing lengths.
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Compares the streams byte by byte and stops at the first
                            ' disagreement or at the end of s1.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Both streams are closed whether the loop returned early or ran out of
                    ' candidates.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no schema in xs matched by the comparison above.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblEtapaRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning typed table, cast once in the constructor. The cast holds because rows are
        ''' only built by tblEtapaDataTable.NewRowFromBuilder.
        ''' </summary>
        Private tabletblEtapa As tblEtapaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletblEtapa = CType(Me.Table,tblEtapaDataTable)
        End Sub
        
        ''' <summary>
        ''' The getter casts the stored value. A DBNull value fails the cast with
        ''' InvalidCastException, which is rethrown as StrongTypingException with a message naming
        ''' the column and table. Callers should test IsidEtapaNull first. The setter writes through
        ''' the same stored column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEtapa() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblEtapa.idEtapaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEtapa' de la tabla 'TblEtapa' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblEtapa.idEtapaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same DBNull-to-StrongTypingException conversion as idEtapa for the descripcion string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcion() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblEtapa.descripcionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcion' de la tabla 'TblEtapa' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblEtapa.descripcionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The stored Decimal is unboxed. A DBNull value in the row cannot convert, so the getter
        ''' throws rather than returning 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property porcentaje() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletblEtapa.porcentajeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'porcentaje' de la tabla 'TblEtapa' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblEtapa.porcentajeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as porcentaje for Horas. Use IsHorasNull to tell a missing value from an
        ''' error.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Horas() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletblEtapa.HorasColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Horas' de la tabla 'TblEtapa' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblEtapa.HorasColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer getter. DBNull throws instead of yielding 0, so check IsidEmpresaNull when the
        ''' value may be absent.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresa() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblEtapa.idEmpresaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresa' de la tabla 'TblEtapa' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblEtapa.idEmpresaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same Integer pattern as idEmpresa for idEstudio.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEstudio() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblEtapa.idEstudioColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEstudio' de la tabla 'TblEtapa' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblEtapa.idEstudioColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This null test and setter pair exists because the typed getters throw on DBNull. Each
        ''' column below has the same pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEtapaNull() As Boolean
            Return Me.IsNull(Me.tabletblEtapa.idEtapaColumn)
        End Function
        
        ''' <summary>
        ''' Writes DBNull through the row indexer. The column's default AllowDBNull of True lets the
        ''' value pass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEtapaNull()
            Me(Me.tabletblEtapa.idEtapaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionNull() As Boolean
            Return Me.IsNull(Me.tabletblEtapa.descripcionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionNull()
            Me(Me.tabletblEtapa.descripcionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsporcentajeNull() As Boolean
            Return Me.IsNull(Me.tabletblEtapa.porcentajeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetporcentajeNull()
            Me(Me.tabletblEtapa.porcentajeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHorasNull() As Boolean
            Return Me.IsNull(Me.tabletblEtapa.HorasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHorasNull()
            Me(Me.tabletblEtapa.HorasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaNull() As Boolean
            Return Me.IsNull(Me.tabletblEtapa.idEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaNull()
            Me(Me.tabletblEtapa.idEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEstudioNull() As Boolean
            Return Me.IsNull(Me.tabletblEtapa.idEstudioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEstudioNull()
            Me(Me.tabletblEtapa.idEstudioColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblEtapaRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Both fields are set once in the constructor and exposed read-only.
        ''' </summary>
        Private eventRow As tblEtapaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by the table's OnRow overrides with the row cast to tblEtapaRow and the action
        ''' from the base event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tblEtapaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' For a Deleted action the row is already marked deleted, so only its original version can
        ''' be read from it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tblEtapaRow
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
