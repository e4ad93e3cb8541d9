' Holds the records of a single four-column table and exposes them as typed rows, with each column
' read and written as a typed property. The outer set class creates the table in InitClass and
' keeps a typed reference to it. The table class adds the columns and the events, and creates row
' objects through NewRowFromBuilder so that every row it holds is a TblEstudioRegionalRow. After
' any deserialization, Clone or table removal, InitVars must run again so the cached table and
' column fields point at the objects that now live in the collections.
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
 Global.System.Xml.Serialization.XmlRootAttribute("DsEstudioRegional"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DsEstudioRegional
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed shortcut to the table in MyBase.Tables. It is not updated on its own, so every path
    ''' that replaces or removes tables calls InitVars to rebind it, and it becomes Nothing if the
    ''' table is gone.
    ''' </summary>
    Private tableTblEstudioRegional As TblEstudioRegionalDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema, so the schema travels with the data unless a caller sets
    ''' ExcludeSchema.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds the schema inside BeginInit/EndInit and only then subscribes to collection changes,
    ''' so adding the table in InitClass does not trigger SchemaChanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' One handler serves both Tables and Relations, so removing either a table or a relation
        ' rebinds the typed fields.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Deserialization constructor, which passes false to the base so that this code, not the base,
    ''' rebuilds tables from the stream.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' For binary payloads the base has already restored the tables. InitVars(false) only
        ' rebinds the set's field, because the table's own deserialization constructor already
        ' bound its columns.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' For XML payloads the schema is stored as a string under the key "XmlSchema" and is
        ' parsed in one of the two branches below.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' IncludeSchema path: the schema is read into a plain DataSet first, and only the known
        ' table name is swapped for the typed class before merging.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TblEstudioRegional")) Is Nothing) Then
                ' The typed copy starts without columns. They arrive through the Merge below,
                ' whose MissingSchemaAction.Add adds any column the empty copy lacks.
                MyBase.Tables.Add(New TblEstudioRegionalDataTable(ds.Tables("TblEstudioRegional")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' PreserveChanges is false, so the incoming rows and their row states are taken as
            ' they are.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Rebinds both the set's table field and the table's column fields to the objects that
            ' Merge has just filled.
            Me.InitVars
        Else
            ' ExcludeSchema path: the stored schema is applied directly to this instance instead
            ' of going through a temporary set.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema exists, because the rows need columns to load
        ' into.
        Me.GetSerializationData(info, context)
        ' Handlers are added last so that building the tables above does not fire SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Hidden from the property browser. It returns whatever the last InitVars bound, and that can
    ''' be Nothing if the table was removed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TblEstudioRegional() As TblEstudioRegionalDataTable
        Get
            Return Me.tableTblEstudioRegional
        End Get
    End Property
    
    ''' <summary>
    ''' Overridden so that the mode can be set and kept per instance in _schemaSerializationMode.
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
    ''' Shadowed only to hide the collection from designer serialization. It returns the same
    ''' collection as the base.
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
    ''' Runs the same BeginInit, InitClass, EndInit schema build as the public constructor, for
    ''' cases where the base set needs a fresh instance of this type.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base clone copies only the schema. InitVars then points the clone's field at the clone's
    ''' own table rather than this instance's.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsEstudioRegional = CType(MyBase.Clone,DsEstudioRegional)
        cln.InitVars
        ' The mode lives in a field of this class, so it is copied explicitly to keep the clone's
        ' mode the same as this instance's.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning false keeps the designer from writing out the Tables and Relations collections,
    ''' since InitClass rebuilds them.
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
    ''' Reads this set from XML. The schema mode found in the reader decides whether the schema is
    ''' rebuilt from the stream or the existing schema is reused.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes the existing tables first, so the typed table added below does not
            ' clash with one of the same name.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TblEstudioRegional")) Is Nothing) Then
                MyBase.Tables.Add(New TblEstudioRegionalDataTable(ds.Tables("TblEstudioRegional")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Same merge and rebind sequence as the deserialization constructor. The typed table
            ' gets its columns here.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' The existing typed schema is kept and only data is read. InitVars then rebinds the
            ' fields in case the read changed the collections.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Writes the schema into memory and reads it back, which yields an XmlSchema object describing
    ''' this set's current structure.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream, because the writer left the position at the end and reading from
        ' there would find no schema.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Shorthand that also rebinds the table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks the table up by name and casts it to the typed class. The cast yields Nothing when the
    ''' table is absent, which is why the column rebind is guarded.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTblEstudioRegional = CType(MyBase.Tables("TblEstudioRegional"),TblEstudioRegionalDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblEstudioRegional) Is Nothing) Then
                Me.tableTblEstudioRegional.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the set-level XML identity and adds the single table. The table's name, set in its own
    ''' constructor, is the key that InitVars and the deserialization paths look up.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsEstudioRegional"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsEstudioRegional.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblEstudioRegional = New TblEstudioRegionalDataTable()
        MyBase.Tables.Add(Me.tableTblEstudioRegional)
    End Sub
    
    ''' <summary>
    ''' Returning false keeps the designer from serializing the table property on its own.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblEstudioRegional() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Rebinds only on Remove. An Add of a table with the same name is picked up by the explicit
    ''' InitVars calls in the read paths instead.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider named in the class attribute. It returns a complex type that accepts any
    ''' element in this set's namespace, and it adds the full set schema to xs unless an identical
    ''' copy is already there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DsEstudioRegional = New DsEstudioRegional()
        ' The returned type is only a wrapper: a sequence holding a single any-element whose
        ' namespace is this set's namespace.
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' A throwaway instance supplies the schema, because this method is Shared.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Checks for duplicates only when xs already holds a schema for the same target namespace.
        ' Otherwise the schema is added straight away.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' s1 holds the bytes of this set's schema and stays fixed. s2 is cleared and
                ' refilled for each candidate schema.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Only candidates of equal byte length are compared byte by byte. Others are
                    ' skipped at once.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Advances both streams together and stops at the first unequal pair. For
                        ' example, two 1200-byte schemas that differ at the tenth byte stop with
                        ' s1.Position at 10, so the next candidate is tried.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' The loop ran through all of s1, so the schema is treated as already
                        ' present and is not added again.
                        If (s1.Position = s1.Length) Then
                            return type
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
        ' No matching copy was found, so the set schema is registered with the caller's schema
        ' set.
        xs.Add(dsSchema)
        return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events of the table.
    ''' </summary>
    Public Delegate Sub TblEstudioRegionalRowChangeEventHandler(ByVal sender As Object, ByVal e As TblEstudioRegionalRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TblEstudioRegionalDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached column references used by the typed row properties. They are set in InitClass for
        ''' new tables and by InitVars after cloning or deserialization.
        ''' </summary>
        Private columnidEstudioRegional As Global.System.Data.DataColumn
        
        Private columnidRegional As Global.System.Data.DataColumn
        
        Private columnidEstudio As Global.System.Data.DataColumn
        
        Private columnidEtapa As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The name is set before the columns are added, and it must match the name the set looks
        ''' up in InitVars.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblEstudioRegional"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from an untyped table read from XML, but no columns. The
        ''' source must belong to a DataSet, since that DataSet's settings are read for comparison.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' A setting is copied only when the source overrides its set's value. Otherwise the
            ' new table keeps inheriting from the set it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Cultures are compared through their names as text.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied without any check.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base restores columns and rows from the stream. InitVars then binds the column
        ''' fields to those columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEstudioRegionalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEstudioRegional
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idRegionalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidRegional
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEstudioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEstudio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEtapaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEtapa
            End Get
        End Property
        
        ''' <summary>
        ''' Same as Rows.Count, and hidden from the property browser.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the given position to the typed class. This holds for every row,
        ''' because NewRowFromBuilder is the only way this table builds rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblEstudioRegionalRow
            Get
                Return CType(Me.Rows(index),TblEstudioRegionalRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed versions of the base row events. They are raised by the On... overrides below
        ''' after the base events have been raised.
        ''' </summary>
        Public Event TblEstudioRegionalRowChanging As TblEstudioRegionalRowChangeEventHandler
        
        Public Event TblEstudioRegionalRowChanged As TblEstudioRegionalRowChangeEventHandler
        
        Public Event TblEstudioRegionalRowDeleting As TblEstudioRegionalRowChangeEventHandler
        
        Public Event TblEstudioRegionalRowDeleted As TblEstudioRegionalRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row that was already built, usually one from NewTblEstudioRegionalRow, to the
        ''' table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblEstudioRegionalRow(ByVal row As TblEstudioRegionalRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds a row, fills all four columns, adds it and returns it, so constraint or type
        ''' errors surface during this call.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblEstudioRegionalRow(ByVal idEstudioRegional As Integer, ByVal idRegional As Integer, ByVal idEstudio As Integer, ByVal idEtapa As String) As TblEstudioRegionalRow
            Dim rowTblEstudioRegionalRow As TblEstudioRegionalRow = CType(Me.NewRow,TblEstudioRegionalRow)
            ' The array order must match the column order in InitClass. For example, the values 7,
            ' 2, 15, "A" set idEstudioRegional to 7, idRegional to 2, idEstudio to 15 and idEtapa
            ' to "A".
            Dim columnValuesArray() As Object = New Object() {idEstudioRegional, idRegional, idEstudio, idEtapa}
            rowTblEstudioRegionalRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblEstudioRegionalRow)
            Return rowTblEstudioRegionalRow
        End Function
        
        ''' <summary>
        ''' Enumerates the Rows collection. Each item is a TblEstudioRegionalRow typed as Object.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Overloads Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base clone builds the copy through CreateInstance. InitVars then binds the copy's
        ''' column fields to its own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblEstudioRegionalDataTable = CType(MyBase.Clone,TblEstudioRegionalDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Makes the base create this typed class, not a plain DataTable, when it clones or copies.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblEstudioRegionalDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds by column name. A field becomes Nothing if its column is missing, and any typed
        ''' row property that reads that column then fails.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidEstudioRegional = MyBase.Columns("idEstudioRegional")
            Me.columnidRegional = MyBase.Columns("idRegional")
            Me.columnidEstudio = MyBase.Columns("idEstudio")
            Me.columnidEtapa = MyBase.Columns("idEtapa")
        End Sub
        
        ''' <summary>
        ''' Creates the four columns in a fixed order, which AddTblEstudioRegionalRow's value array
        ''' depends on. All four are elements with no default expression.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidEstudioRegional = New Global.System.Data.DataColumn("idEstudioRegional", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEstudioRegional)
            Me.columnidRegional = New Global.System.Data.DataColumn("idRegional", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidRegional)
            Me.columnidEstudio = New Global.System.Data.DataColumn("idEstudio", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEstudio)
            ' The last column holds text, while the other three hold Integer.
            Me.columnidEtapa = New Global.System.Data.DataColumn("idEtapa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEtapa)
        End Sub
        
        ''' <summary>
        ''' Creates a detached row with this table's columns. It stays out of the table until it is
        ''' added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblEstudioRegionalRow() As TblEstudioRegionalRow
            Return CType(Me.NewRow,TblEstudioRegionalRow)
        End Function
        
        ''' <summary>
        ''' The base calls this for every new row, and it is what makes NewRow return the typed row
        ''' class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblEstudioRegionalRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base which row class to use when it builds arrays of rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblEstudioRegionalRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first. The typed event is raised only when it has subscribers, so
        ''' no event-argument object is created otherwise.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' Reading the event's backing field shows whether any handler is attached.
            If (Not (Me.TblEstudioRegionalRowChangedEvent) Is Nothing) Then
                RaiseEvent TblEstudioRegionalRowChanged(Me, New TblEstudioRegionalRowChangeEvent(CType(e.Row,TblEstudioRegionalRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before the change is committed, with the same row and action as the base event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblEstudioRegionalRowChangingEvent) Is Nothing) Then
                RaiseEvent TblEstudioRegionalRowChanging(Me, New TblEstudioRegionalRowChangeEvent(CType(e.Row,TblEstudioRegionalRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after the deletion, once the base handler has run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblEstudioRegionalRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblEstudioRegionalRowDeleted(Me, New TblEstudioRegionalRowChangeEvent(CType(e.Row,TblEstudioRegionalRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblEstudioRegionalRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblEstudioRegionalRowDeleting(Me, New TblEstudioRegionalRowChangeEvent(CType(e.Row,TblEstudioRegionalRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection instead of leaving it in the table
        ''' marked as Deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblEstudioRegionalRow(ByVal row As TblEstudioRegionalRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for the table on its own. It describes the content as an optional inline
        ''' schema followed by a diffgram block, with fixed attributes naming the set namespace and
        ''' the table class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsEstudioRegional = New DsEstudioRegional()
            ' Any number of elements from the XML Schema namespace, including none, validated
            ' laxly. This slot holds the inline schema.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' At least one element from the diffgram namespace, which carries the row data.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' The fixed attributes let a reader find the set namespace and the typed table class
            ' that match the content.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TblEstudioRegionalDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same duplicate check as the set's provider: the full set schema is added to xs only
            ' if no identical byte copy is already registered.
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
                                return type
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
            return type
        End Function
        
        Private Sub TblEstudioRegionalDataTable_TblEstudioRegionalRowChanging(ByVal sender As Object, ByVal e As TblEstudioRegionalRowChangeEvent) Handles Me.TblEstudioRegionalRowChanging
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblEstudioRegionalRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning table, cached at construction so the properties can reach its typed column
        ''' fields.
        ''' </summary>
        Private tableTblEstudioRegional As TblEstudioRegionalDataTable
        
        ''' <summary>
        ''' Called only through the table's NewRowFromBuilder, so Me.Table is always this typed
        ''' table and the cast succeeds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblEstudioRegional = CType(Me.Table,TblEstudioRegionalDataTable)
        End Sub
        
        ''' <summary>
        ''' Each typed getter casts the stored value. A DBNull value causes an InvalidCastException,
        ''' which is rethrown as a StrongTypingException that names the column, so callers should
        ''' check IsidEstudioRegionalNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEstudioRegional() As Integer
            Get
                Try 
                    ' Reads through the cached column object instead of the column name.
                    Return CType(Me(Me.tableTblEstudioRegional.idEstudioRegionalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEstudioRegional' de la tabla 'TblEstudioRegional' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                ' The value is stored as given, and the row and table events fire as part of the
                ' set.
                Me(Me.tableTblEstudioRegional.idEstudioRegionalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idRegional() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEstudioRegional.idRegionalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idRegional' de la tabla 'TblEstudioRegional' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEstudioRegional.idRegionalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEstudio() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEstudioRegional.idEstudioColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEstudio' de la tabla 'TblEstudioRegional' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEstudioRegional.idEstudioColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only text column. As with the integer ones, a DBNull value throws on read instead of
        ''' returning Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEtapa() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEstudioRegional.idEtapaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEtapa' de la tabla 'TblEstudioRegional' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEstudioRegional.idEtapaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each Is...Null and Set...Null pair lets a column be tested and cleared without going
        ''' through the throwing getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEstudioRegionalNull() As Boolean
            Return Me.IsNull(Me.tableTblEstudioRegional.idEstudioRegionalColumn)
        End Function
        
        ''' <summary>
        ''' Assigns DBNull.Value, after which the matching getter throws until a real value is
        ''' stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEstudioRegionalNull()
            Me(Me.tableTblEstudioRegional.idEstudioRegionalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidRegionalNull() As Boolean
            Return Me.IsNull(Me.tableTblEstudioRegional.idRegionalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidRegionalNull()
            Me(Me.tableTblEstudioRegional.idRegionalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEstudioNull() As Boolean
            Return Me.IsNull(Me.tableTblEstudioRegional.idEstudioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEstudioNull()
            Me(Me.tableTblEstudioRegional.idEstudioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEtapaNull() As Boolean
            Return Me.IsNull(Me.tableTblEstudioRegional.idEtapaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEtapaNull()
            Me(Me.tableTblEstudioRegional.idEtapaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblEstudioRegionalRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row and the action from the base event argument, kept unchanged for typed handlers.
        ''' </summary>
        Private eventRow As TblEstudioRegionalRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built in the table's On... overrides from the base argument's row, cast to the typed
        ''' row, and its action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblEstudioRegionalRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblEstudioRegionalRow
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
