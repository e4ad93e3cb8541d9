' Keeps in memory a single table of fourteen typed columns (integer ids, decimal scores and
' weights, boolean flags and two texts), wrapped in a typed DataSet, a typed table, a typed row
' class and an event-argument class. The outer set creates and tracks its one table. The table
' defines the columns, creates typed rows and raises typed row events. Each row reads and writes
' its values through column objects cached by the table. Those cached table and column fields must
' be rebound by InitVars whenever the underlying tables or columns are replaced, which happens
' after cloning, XML reading, deserialization and table removal.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("DsFactorRiesgoEntidadAuditada"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
Public Class DsFactorRiesgoEntidadAuditada
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Typed reference to the set's only table. InitClass, InitVars and the serialization paths
    ''' assign it, and it becomes Nothing once that table is no longer in Tables and InitVars has
    ''' run.
    ''' </summary>
    Private tableTblFactorRiesgoEntidadAuditada As TblFactorRiesgoEntidadAuditadaDataTable

    ''' <summary>
    ''' Backs the overridden SchemaSerializationMode property. It starts as IncludeSchema and
    ''' InitClass sets the same value again, so a fresh instance serializes its schema with its data
    ''' unless a caller changes it.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Builds the schema for a new, empty set. BeginInit and EndInit bracket InitClass so the table
    ''' and its columns are added as one initialization step, and the removal handlers are attached
    ''' only after the table exists.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both collections. Any removal reruns InitVars, so the cached table
        ' field never keeps pointing at a table that has left Tables.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization constructor. It passes False so the base does not build the schema itself,
    ''' then takes one of two paths. For binary remoting the base has already restored the tables,
    ''' so only the field is rebound. Otherwise the XSD string stored under XmlSchema is applied
    ''' first and the rows are loaded afterwards by GetSerializationData.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' InitVars(False) leaves the column fields alone, because the table's own deserialization
        ' constructor has already run its InitVars on the restored columns.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as an XSD string. It must be applied before GetSerializationData,
        ' which needs the columns in place to load rows into them.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' With IncludeSchema the XSD is read into a plain DataSet first. A typed table built
            ' from the matching table's name and settings is added, Merge then fills in its
            ' columns, and InitVars binds the typed column fields to those merged columns.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the XSD has no table of this name, no typed table is added and the field stays
            ' Nothing after InitVars.
            If (Not (ds.Tables("TblFactorRiesgoEntidadAuditada")) Is Nothing) Then
                MyBase.Tables.Add(New TblFactorRiesgoEntidadAuditadaDataTable(ds.Tables("TblFactorRiesgoEntidadAuditada")))
            End If
            ' Set-level settings are copied before Merge, so the merged columns arrive under the
            ' source's locale, case rule and constraint setting.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' With preserveChanges False the incoming content wins. With MissingSchemaAction.Add,
            ' any column present in the source but absent from the typed table is created on it.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Without an included schema, the XSD is read straight into this instance and no
            ' typed-table substitution takes place.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized rows into the tables that now exist.
        Me.GetSerializationData(info, context)
        ' The handlers are attached last, after all tables have been added above. From here on any
        ' removal rebinds the field.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Returns the cached field, which is Nothing after the table has been removed and InitVars has
    ''' run.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property TblFactorRiesgoEntidadAuditada() As TblFactorRiesgoEntidadAuditadaDataTable
        Get
            Return Me.tableTblFactorRiesgoEntidadAuditada
        End Get
    End Property

    ''' <summary>
    ''' Overridden so the value lives in this class's own field. Clone copies that field to the new
    ''' instance explicitly.
    ''' </summary>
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

    ''' <summary>
    ''' Shadowed only to hide the collection from designer serialization. It still returns the base
    ''' collection unchanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Same as Tables: hidden from designer serialization, with the base collection returned as is.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Base hook that builds the default schema by running InitClass between BeginInit and EndInit.
    ''' Unlike the public constructor, it attaches no removal handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone copies the structure into a new instance of this type. InitVars then points
    ''' the copy's typed fields at its own table and columns. The serialization mode, held in a
    ''' private field here, is carried across explicitly.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsFactorRiesgoEntidadAuditada = CType(MyBase.Clone, DsFactorRiesgoEntidadAuditada)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps designer serialization from writing Tables out, since InitClass
    ''' recreates the table on construction.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' InitClass defines no relations, and designer serialization of Relations is switched off in
    ''' the same way.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads this set from XML. With IncludeSchema the whole XML is loaded into a plain DataSet and
    ''' the current content is cleared by Reset. The typed table, merged columns and rows are then
    ''' rebuilt the same way as in deserialization. Otherwise the XML is read directly into the
    ''' existing tables and the fields are rebound.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset runs before reading, so nothing from the previous content survives and the
            ' typed table added below is the set's only table.
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TblFactorRiesgoEntidadAuditada")) Is Nothing) Then
                MyBase.Tables.Add(New TblFactorRiesgoEntidadAuditadaDataTable(ds.Tables("TblFactorRiesgoEntidadAuditada")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge brings in both the columns and the rows read from the XML. InitVars then binds
            ' the typed column fields to the result.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' The existing typed table keeps its columns and ReadXml reads into it. InitVars
            ' refreshes the fields afterwards in case the read replaced anything.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Produces the set's XSD as an XmlSchema object by writing it to a memory stream and parsing
    ''' it back.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream. Without this, the reader would start at the end of the written
        ' schema and find nothing to parse.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Rebinds both the set's table field and, through the table's own InitVars, all its column
    ''' fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks the table up by its fixed name. A missing table gives Nothing. With initTable False
    ''' only the set-level field is refreshed, which the binary deserialization path uses.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType fails if a table stored under this name is not of the typed table class, so any
        ' table with this name must be the typed one.
        Me.tableTblFactorRiesgoEntidadAuditada = CType(MyBase.Tables("TblFactorRiesgoEntidadAuditada"), TblFactorRiesgoEntidadAuditadaDataTable)
        If (initTable = True) Then
            If (Not (Me.tableTblFactorRiesgoEntidadAuditada) Is Nothing) Then
                Me.tableTblFactorRiesgoEntidadAuditada.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Defines the default schema: set name, empty prefix, namespace, enforced constraints, and one
    ''' new typed table whose own constructor creates its fourteen columns.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "DsFactorRiesgoEntidadAuditada"
        Me.Prefix = ""
        ' Both schema providers read this namespace back from a fresh instance, for the xs:any
        ' element and the fixed namespace attribute.
        Me.Namespace = "http://tempuri.org/DsFactorRiesgoEntidadAuditada.xsd"
        Me.EnforceConstraints = True
        ' Set again even though the field already starts as IncludeSchema, so
        ' InitializeDerivedDataSet, which reuses InitClass, also resets it.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The typed table is created first and then added, so the field and the entry in Tables
        ' are the same object.
        Me.tableTblFactorRiesgoEntidadAuditada = New TblFactorRiesgoEntidadAuditadaDataTable()
        MyBase.Tables.Add(Me.tableTblFactorRiesgoEntidadAuditada)
    End Sub

    ''' <summary>
    ''' Keeps the typed table property out of designer serialization, since InitClass recreates the
    ''' table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTblFactorRiesgoEntidadAuditada() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Acts only on removals from Tables or Relations; additions leave the fields as they are.
    ''' After a removal InitVars looks the table up again. If the table itself was removed, the
    ''' field becomes Nothing and InitVars(True) skips the column rebinding.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Schema provider for XML serialization, named in the class's XmlSchemaProvider attribute. It
    ''' returns a complex type whose content is a single xs:any element in the set's namespace. It
    ''' also ensures the set's full schema is in xs, adding it unless a byte-identical schema is
    ''' already registered under the same target namespace.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DsFactorRiesgoEntidadAuditada = New DsFactorRiesgoEntidadAuditada()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' A new instance supplies the schema, so the result reflects the InitClass defaults rather
        ' than any live instance.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only schemas already registered under this target namespace can be duplicates. With none
        ' registered, the schema is added directly below.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' The set's own schema is written to s1 once. Each candidate is written to s2 and
                ' compared with it.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    ' SetLength(0) empties s2, so bytes from the previous, longer candidate do not
                    ' remain behind a shorter one.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Candidates of a different length are skipped without reading. Example: s1
                    ' holds 1200 bytes. A candidate of 1180 bytes is passed over at once. A
                    ' 1200-byte candidate that first differs at position 40 stops the loop with
                    ' Position at 41, which is not 1200, so the search moves on to the next
                    ' candidate.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Both streams advance one byte per test. The loop ends at the first
                        ' mismatch or at the end of s1.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        ' Reaching the end of s1 counts as a match. The type is returned without
                        ' adding a second copy of the schema, and the Finally block still closes
                        ' both streams.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' Both streams are closed whether the search returns early, runs out of candidates
                ' or throws.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when no candidate matched or the namespace was not yet registered. The schema is
        ' added and the same complex type is returned.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Signature shared by the four typed row events. Each handler receives the table and an
    ''' argument object carrying the typed row and its action.
    ''' </summary>
    Public Delegate Sub TblFactorRiesgoEntidadAuditadaRowChangeEventHandler(ByVal sender As Object, ByVal e As TblFactorRiesgoEntidadAuditadaRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class TblFactorRiesgoEntidadAuditadaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Typed table with fourteen columns, a typed indexer, typed add and remove methods and
        ''' four typed row events. Each column field caches a DataColumn so the row properties need
        ''' no lookup by name. InitClass creates these fields and InitVars rebinds them by name
        ''' after cloning or deserialization.
        ''' </summary>
        Private columnidFactorRiesgoEntidad As Global.System.Data.DataColumn

        Private columnidFactorRiesgo As Global.System.Data.DataColumn

        Private columnidEmpresaAuditada As Global.System.Data.DataColumn

        ''' <summary>
        ''' Decimal column, as is pesoObtenidoFactor. Every other numeric column in this table is
        ''' Integer.
        ''' </summary>
        Private columnpuntajeObtenidoFactor As Global.System.Data.DataColumn

        Private columnpesoObtenidoFactor As Global.System.Data.DataColumn

        Private columnrespondido As Global.System.Data.DataColumn

        Private columnidRespuestaFactor As Global.System.Data.DataColumn

        ''' <summary>
        ''' Integer, unlike the Decimal pesoObtenidoFactor, so fractional weights cannot be stored
        ''' here.
        ''' </summary>
        Private columnpesoRespuesta As Global.System.Data.DataColumn

        ''' <summary>
        ''' String column with an empty-string default set in InitClass, as is descripcionFactor.
        ''' </summary>
        Private columndescripcionRespuesta As Global.System.Data.DataColumn

        Private columnponderacionFactor As Global.System.Data.DataColumn

        Private columnunicaRespuesta As Global.System.Data.DataColumn

        Private columnpuntajeMaximo As Global.System.Data.DataColumn

        Private columndescripcionFactor As Global.System.Data.DataColumn

        Private columnidEmpresaAuditora As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a standalone table with all its columns. The name is set before InitClass, so the
        ''' table is complete under its fixed name when EndInit runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "TblFactorRiesgoEntidadAuditada"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Builds an empty typed table that copies only the name and settings of a given table. It
        ''' creates no columns; the set's Merge adds them afterwards. The source table must belong
        ''' to a DataSet, because its set's CaseSensitive, Locale and Namespace are read for
        ''' comparison.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' Settings are copied only where the source table differs from its set. A setting the
            ' source merely inherited is left to be inherited again from whichever set this table
            ' joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by name through ToString rather than by reference. For example,
            ' two separate culture objects with the same name count as equal and nothing is
            ' copied.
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
        ''' Deserialization constructor. The base restores columns and rows, and InitVars then binds
        ''' the column fields to them by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Each column property returns the cached column. It is Nothing for any column that
        ''' InitVars could not find by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idFactorRiesgoEntidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidFactorRiesgoEntidad
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idFactorRiesgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidFactorRiesgo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idEmpresaAuditadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresaAuditada
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property puntajeObtenidoFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpuntajeObtenidoFactor
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property pesoObtenidoFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpesoObtenidoFactor
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property respondidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrespondido
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idRespuestaFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidRespuestaFactor
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property pesoRespuestaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpesoRespuesta
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property descripcionRespuestaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionRespuesta
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ponderacionFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnponderacionFactor
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property unicaRespuestaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunicaRespuesta
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property puntajeMaximoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpuntajeMaximo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property descripcionFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionFactor
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idEmpresaAuditoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresaAuditora
            End Get
        End Property

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted that have not yet been
        ''' accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Positional typed access. An index outside 0 to Count-1 fails in the Rows collection. The
        ''' cast works because NewRowFromBuilder creates every row of this table as the typed class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblFactorRiesgoEntidadAuditadaRow
            Get
                Return CType(Me.Rows(index), TblFactorRiesgoEntidadAuditadaRow)
            End Get
        End Property

        ''' <summary>
        ''' Typed counterparts of the base row events. The On overrides below raise them only after
        ''' the base notification and only when a handler is attached.
        ''' </summary>
        Public Event TblFactorRiesgoEntidadAuditadaRowChanging As TblFactorRiesgoEntidadAuditadaRowChangeEventHandler

        Public Event TblFactorRiesgoEntidadAuditadaRowChanged As TblFactorRiesgoEntidadAuditadaRowChangeEventHandler

        Public Event TblFactorRiesgoEntidadAuditadaRowDeleting As TblFactorRiesgoEntidadAuditadaRowChangeEventHandler

        Public Event TblFactorRiesgoEntidadAuditadaRowDeleted As TblFactorRiesgoEntidadAuditadaRowChangeEventHandler

        ''' <summary>
        ''' Adds a row created by NewTblFactorRiesgoEntidadAuditadaRow. Rows.Add rejects a row that
        ''' belongs to another table or is already in this one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddTblFactorRiesgoEntidadAuditadaRow(ByVal row As TblFactorRiesgoEntidadAuditadaRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Creates, fills and adds a row in one call. The fourteen arguments go into ItemArray by
        ''' position, so their order must match the column order in InitClass. For example, the
        ''' fourth argument, puntajeObtenidoFactor, lands in column index 3, and the last,
        ''' idEmpresaAuditora, in index 13. The numeric and boolean arguments are value types, so
        ''' this overload always fills those columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddTblFactorRiesgoEntidadAuditadaRow(ByVal idFactorRiesgoEntidad As Integer, ByVal idFactorRiesgo As Integer, ByVal idEmpresaAuditada As Integer, ByVal puntajeObtenidoFactor As Decimal, ByVal pesoObtenidoFactor As Decimal, ByVal respondido As Boolean, ByVal idRespuestaFactor As Integer, ByVal pesoRespuesta As Integer, ByVal descripcionRespuesta As String, ByVal ponderacionFactor As Integer, ByVal unicaRespuesta As Boolean, ByVal puntajeMaximo As Integer, ByVal descripcionFactor As String, ByVal idEmpresaAuditora As Integer) As TblFactorRiesgoEntidadAuditadaRow
            Dim rowTblFactorRiesgoEntidadAuditadaRow As TblFactorRiesgoEntidadAuditadaRow = CType(Me.NewRow, TblFactorRiesgoEntidadAuditadaRow)
            Dim columnValuesArray() As Object = New Object() {idFactorRiesgoEntidad, idFactorRiesgo, idEmpresaAuditada, puntajeObtenidoFactor, pesoObtenidoFactor, respondido, idRespuestaFactor, pesoRespuesta, descripcionRespuesta, ponderacionFactor, unicaRespuesta, puntajeMaximo, descripcionFactor, idEmpresaAuditora}
            ' All values are set before the row joins the table, so constraints and change events
            ' see the complete row when Rows.Add runs.
            rowTblFactorRiesgoEntidadAuditadaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblFactorRiesgoEntidadAuditadaRow)
            Return rowTblFactorRiesgoEntidadAuditadaRow
        End Function

        ''' <summary>
        ''' Lets For Each walk the table directly. It yields the rows as Object, each one a
        ''' TblFactorRiesgoEntidadAuditadaRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base clone creates the copy through CreateInstance. InitVars then points the copy's
        ''' fields at its own columns rather than at this table's.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblFactorRiesgoEntidadAuditadaDataTable = CType(MyBase.Clone, TblFactorRiesgoEntidadAuditadaDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets base methods such as Clone create this typed class instead of a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblFactorRiesgoEntidadAuditadaDataTable()
        End Function

        ''' <summary>
        ''' Rebinds every column field by name. A name missing from Columns leaves that field
        ''' Nothing, and the row property using it then cannot reach the column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnidFactorRiesgoEntidad = MyBase.Columns("idFactorRiesgoEntidad")
            Me.columnidFactorRiesgo = MyBase.Columns("idFactorRiesgo")
            Me.columnidEmpresaAuditada = MyBase.Columns("idEmpresaAuditada")
            Me.columnpuntajeObtenidoFactor = MyBase.Columns("puntajeObtenidoFactor")
            Me.columnpesoObtenidoFactor = MyBase.Columns("pesoObtenidoFactor")
            Me.columnrespondido = MyBase.Columns("respondido")
            Me.columnidRespuestaFactor = MyBase.Columns("idRespuestaFactor")
            Me.columnpesoRespuesta = MyBase.Columns("pesoRespuesta")
            Me.columndescripcionRespuesta = MyBase.Columns("descripcionRespuesta")
            Me.columnponderacionFactor = MyBase.Columns("ponderacionFactor")
            Me.columnunicaRespuesta = MyBase.Columns("unicaRespuesta")
            Me.columnpuntajeMaximo = MyBase.Columns("puntajeMaximo")
            Me.columndescripcionFactor = MyBase.Columns("descripcionFactor")
            Me.columnidEmpresaAuditora = MyBase.Columns("idEmpresaAuditora")
        End Sub

        ''' <summary>
        ''' Creates the fourteen columns in a fixed order, which the ItemArray in
        ''' AddTblFactorRiesgoEntidadAuditadaRow depends on. Each column is element-mapped and has
        ''' no expression.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnidFactorRiesgoEntidad = New Global.System.Data.DataColumn("idFactorRiesgoEntidad", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidFactorRiesgoEntidad)
            Me.columnidFactorRiesgo = New Global.System.Data.DataColumn("idFactorRiesgo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidFactorRiesgo)
            Me.columnidEmpresaAuditada = New Global.System.Data.DataColumn("idEmpresaAuditada", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresaAuditada)
            Me.columnpuntajeObtenidoFactor = New Global.System.Data.DataColumn("puntajeObtenidoFactor", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpuntajeObtenidoFactor)
            Me.columnpesoObtenidoFactor = New Global.System.Data.DataColumn("pesoObtenidoFactor", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpesoObtenidoFactor)
            Me.columnrespondido = New Global.System.Data.DataColumn("respondido", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrespondido)
            Me.columnidRespuestaFactor = New Global.System.Data.DataColumn("idRespuestaFactor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidRespuestaFactor)
            Me.columnpesoRespuesta = New Global.System.Data.DataColumn("pesoRespuesta", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpesoRespuesta)
            Me.columndescripcionRespuesta = New Global.System.Data.DataColumn("descripcionRespuesta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionRespuesta)
            Me.columnponderacionFactor = New Global.System.Data.DataColumn("ponderacionFactor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnponderacionFactor)
            Me.columnunicaRespuesta = New Global.System.Data.DataColumn("unicaRespuesta", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunicaRespuesta)
            Me.columnpuntajeMaximo = New Global.System.Data.DataColumn("puntajeMaximo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpuntajeMaximo)
            Me.columndescripcionFactor = New Global.System.Data.DataColumn("descripcionFactor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionFactor)
            Me.columnidEmpresaAuditora = New Global.System.Data.DataColumn("idEmpresaAuditora", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresaAuditora)
            ' Only the two string columns get a default. New rows start with empty text there and
            ' DBNull in every numeric and boolean column until those are set.
            Me.columndescripcionRespuesta.DefaultValue = CType("", String)
            Me.columndescripcionFactor.DefaultValue = CType("", String)
        End Sub

        ''' <summary>
        ''' Creates a detached typed row carrying the column defaults. It joins the table only
        ''' through AddTblFactorRiesgoEntidadAuditadaRow or Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewTblFactorRiesgoEntidadAuditadaRow() As TblFactorRiesgoEntidadAuditadaRow
            Return CType(Me.NewRow, TblFactorRiesgoEntidadAuditadaRow)
        End Function

        ''' <summary>
        ''' Called by NewRow. Returning the typed row class here is what makes the casts in
        ''' NewTblFactorRiesgoEntidadAuditadaRow, Item and the event overrides succeed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblFactorRiesgoEntidadAuditadaRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base which row class this table holds, matching what NewRowFromBuilder
        ''' creates.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblFactorRiesgoEntidadAuditadaRow)
        End Function

        ''' <summary>
        ''' Base handlers run first. Then the typed event is raised with the row cast to the typed
        ''' class and the same DataRowAction.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblFactorRiesgoEntidadAuditadaRowChangedEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoEntidadAuditadaRowChanged(Me, New TblFactorRiesgoEntidadAuditadaRowChangeEvent(CType(e.Row, TblFactorRiesgoEntidadAuditadaRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for the changing notification, which the base raises before the change
        ''' takes effect.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblFactorRiesgoEntidadAuditadaRowChangingEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoEntidadAuditadaRowChanging(Me, New TblFactorRiesgoEntidadAuditadaRowChangeEvent(CType(e.Row, TblFactorRiesgoEntidadAuditadaRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Deleted notification. The row passed is in the Deleted state, so its current values can
        ''' no longer be read through the typed properties.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblFactorRiesgoEntidadAuditadaRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoEntidadAuditadaRowDeleted(Me, New TblFactorRiesgoEntidadAuditadaRowChangeEvent(CType(e.Row, TblFactorRiesgoEntidadAuditadaRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Deleting notification, raised while the row can still be read, before its state becomes
        ''' Deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblFactorRiesgoEntidadAuditadaRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoEntidadAuditadaRowDeleting(Me, New TblFactorRiesgoEntidadAuditadaRowChangeEvent(CType(e.Row, TblFactorRiesgoEntidadAuditadaRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Removes the row from the collection outright instead of marking it Deleted, so no
        ''' pending deletion is left behind for the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveTblFactorRiesgoEntidadAuditadaRow(ByVal row As TblFactorRiesgoEntidadAuditadaRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Schema provider for the table. It returns a complex type allowing any number of elements
        ''' from the XML Schema namespace, followed by at least one diffgram element, plus fixed
        ''' attributes naming the set's namespace and the table class. It registers the full set
        ''' schema in xs with the same duplicate check as GetTypedDataSetSchema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsFactorRiesgoEntidadAuditada = New DsFactorRiesgoEntidadAuditada()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaParticle expresses an unbounded maximum occurrence.
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates matching content where a schema is known and lets other
            ' content through.
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' Taken from a fresh set, so it is the namespace InitClass assigns.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TblFactorRiesgoEntidadAuditadaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same byte comparison as in the set's schema provider. An already-registered schema
            ' of equal length and content is reused; otherwise dsSchema is added at the end.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
    Public Class TblFactorRiesgoEntidadAuditadaRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Typed row whose properties read and write values through the column objects cached by
        ''' its table. This field holds that table, captured once when the row is created.
        ''' </summary>
        Private tableTblFactorRiesgoEntidadAuditada As TblFactorRiesgoEntidadAuditadaDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblFactorRiesgoEntidadAuditada = CType(Me.Table, TblFactorRiesgoEntidadAuditadaDataTable)
        End Sub

        ''' <summary>
        ''' Each typed getter casts the stored value. DBNull cannot be cast to Integer, and the
        ''' resulting InvalidCastException is rethrown as StrongTypingException naming the column,
        ''' so callers check IsidFactorRiesgoEntidadNull first. Setters store the value as given
        ''' through the cached column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idFactorRiesgoEntidad() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.idFactorRiesgoEntidadColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idFactorRiesgoEntidad' de la tabla 'TblFactorRiesgoEntidadAudita" & _
                            "da' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.idFactorRiesgoEntidadColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idFactorRiesgo() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.idFactorRiesgoColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idFactorRiesgo' de la tabla 'TblFactorRiesgoEntidadAuditada' es" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.idFactorRiesgoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idEmpresaAuditada() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.idEmpresaAuditadaColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaAuditada' de la tabla 'TblFactorRiesgoEntidadAuditada' " & _
                            "es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.idEmpresaAuditadaColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Decimal like pesoObtenidoFactor. A new row holds DBNull here until a value is set, so
        ''' reading this property first throws StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property puntajeObtenidoFactor() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.puntajeObtenidoFactorColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeObtenidoFactor' de la tabla 'TblFactorRiesgoEntidadAudit" & _
                            "ada' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.puntajeObtenidoFactorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property pesoObtenidoFactor() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.pesoObtenidoFactorColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pesoObtenidoFactor' de la tabla 'TblFactorRiesgoEntidadAuditad" & _
                            "a' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.pesoObtenidoFactorColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A new row holds DBNull here too, so check IsrespondidoNull before reading a row that may
        ''' not have been filled.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property respondido() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.respondidoColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'respondido' de la tabla 'TblFactorRiesgoEntidadAuditada' es D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.respondidoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idRespuestaFactor() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.idRespuestaFactorColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idRespuestaFactor' de la tabla 'TblFactorRiesgoEntidadAuditada'" & _
                            " es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.idRespuestaFactorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property pesoRespuesta() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.pesoRespuestaColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pesoRespuesta' de la tabla 'TblFactorRiesgoEntidadAuditada' es " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.pesoRespuestaColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A fresh row starts with an empty string here from the column default. DBNull appears
        ''' only after SetdescripcionRespuestaNull or from loaded data.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property descripcionRespuesta() As String
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.descripcionRespuestaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionRespuesta' de la tabla 'TblFactorRiesgoEntidadAudit" & _
                            "ada' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.descripcionRespuestaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ponderacionFactor() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.ponderacionFactorColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ponderacionFactor' de la tabla 'TblFactorRiesgoEntidadAuditad" & _
                            "a' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.ponderacionFactorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property unicaRespuesta() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.unicaRespuestaColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'unicaRespuesta' de la tabla 'TblFactorRiesgoEntidadAuditada' e" & _
                            "s DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.unicaRespuestaColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Integer, like ponderacionFactor and pesoRespuesta, and equally DBNull on a new row until
        ''' set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property puntajeMaximo() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.puntajeMaximoColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeMaximo' de la tabla 'TblFactorRiesgoEntidadAuditada' es " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.puntajeMaximoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property descripcionFactor() As String
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.descripcionFactorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionFactor' de la tabla 'TblFactorRiesgoEntidadAuditada" & _
                            "' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.descripcionFactorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idEmpresaAuditora() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTblFactorRiesgoEntidadAuditada.idEmpresaAuditoraColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaAuditora' de la tabla 'TblFactorRiesgoEntidadAuditada" & _
                            "' es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTblFactorRiesgoEntidadAuditada.idEmpresaAuditoraColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Each IsNull and SetNull pair tests or writes DBNull through the cached column. SetNull
        ''' depends on the column allowing DBNull, which InitClass leaves at its default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidFactorRiesgoEntidadNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.idFactorRiesgoEntidadColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidFactorRiesgoEntidadNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.idFactorRiesgoEntidadColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidFactorRiesgoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.idFactorRiesgoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidFactorRiesgoNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.idFactorRiesgoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidEmpresaAuditadaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.idEmpresaAuditadaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidEmpresaAuditadaNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.idEmpresaAuditadaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IspuntajeObtenidoFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.puntajeObtenidoFactorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetpuntajeObtenidoFactorNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.puntajeObtenidoFactorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IspesoObtenidoFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.pesoObtenidoFactorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetpesoObtenidoFactorNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.pesoObtenidoFactorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsrespondidoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.respondidoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetrespondidoNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.respondidoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidRespuestaFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.idRespuestaFactorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidRespuestaFactorNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.idRespuestaFactorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IspesoRespuestaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.pesoRespuestaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetpesoRespuestaNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.pesoRespuestaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdescripcionRespuestaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.descripcionRespuestaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdescripcionRespuestaNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.descripcionRespuestaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsponderacionFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.ponderacionFactorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetponderacionFactorNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.ponderacionFactorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsunicaRespuestaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.unicaRespuestaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetunicaRespuestaNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.unicaRespuestaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IspuntajeMaximoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.puntajeMaximoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetpuntajeMaximoNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.puntajeMaximoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdescripcionFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.descripcionFactorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdescripcionFactorNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.descripcionFactorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidEmpresaAuditoraNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoEntidadAuditada.idEmpresaAuditoraColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidEmpresaAuditoraNull()
            Me(Me.tableTblFactorRiesgoEntidadAuditada.idEmpresaAuditoraColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TblFactorRiesgoEntidadAuditadaRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' Immutable pair of the typed row and its DataRowAction, built by the table's On overrides
        ''' and passed to handlers of the typed row events.
        ''' </summary>
        Private eventRow As TblFactorRiesgoEntidadAuditadaRow

        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' Stores both values as given. The table's overrides pass the event row cast to the typed
        ''' class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As TblFactorRiesgoEntidadAuditadaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As TblFactorRiesgoEntidadAuditadaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Reports what happened to the row, for example Add when it joins the table or Delete when
        ''' it is deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
