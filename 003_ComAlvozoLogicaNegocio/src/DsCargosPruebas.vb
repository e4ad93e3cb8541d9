' Holds a single in-memory table, TblCargosPruebas, with four Integer columns and one Boolean
' column, and gives it typed access, typed events and XML and binary serialization. The dataset
' builds the table in InitClass; every path that brings in a schema from outside (deserialization,
' XML reading, Clone) then calls InitVars so the cached table and column fields point at the
' objects that now exist. Typed rows read their column objects through the table they belong to,
' so those cached fields must be set before any row property is used. SchemaChanged refreshes the
' cache when a table or relation is removed. The shared schema-provider functions add this
' dataset's XSD to an XmlSchemaSet only if no identical copy is already there.
#Region " Imports "

Imports System.data
Imports System.data.SqlClient

#End Region

''' <summary>
''' Serializable is paired with the protected (info, context) constructor below, and
''' XmlSchemaProviderAttribute makes XML serialization ask GetTypedDataSetSchema for the type's
''' schema.
''' </summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("DsCargosPruebas"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
Public Class DsCargosPruebas
	Inherits Global.System.Data.DataSet

	''' <summary>
	''' Cached typed view of the table named TblCargosPruebas in MyBase.Tables; it is reassigned
	''' only by InitClass and InitVars, so it can be Nothing after a load whose schema has no table
	''' of that name.
	''' </summary>
	Private tableTblCargosPruebas As TblCargosPruebasDataTable

	''' <summary>
	''' Starts as IncludeSchema so that serialized output carries the schema a reader needs to
	''' rebuild the typed table.
	''' </summary>
	Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

	''' <summary>
	''' BeginInit and EndInit wrap InitClass so the table and its columns are set up as one
	''' initialization; the schema handlers are attached only afterwards, so adding the table here
	''' never reaches SchemaChanged.
	''' </summary>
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

	''' <summary>
	''' Restores the dataset in one of three ways: a binary payload, an XML payload that carries its
	''' schema, or an XML payload without one.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
		' False stops the base constructor from building the schema, because the branches below do
		' that themselves.
		MyBase.New(info, context, False)
		' In the binary case the base has already rebuilt the tables, and the typed table's own
		' serialization constructor has bound its columns, so only the dataset-level field is
		' rebound (InitVars(False)).
		If (Me.IsBinarySerialized(info, context) = True) Then
			Me.InitVars(False)
			Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
			AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
			AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
			Return
		End If
		' The schema travels as a string under the key "XmlSchema".
		Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
		' The schema is parsed into a throwaway DataSet, and its table is wrapped in the typed
		' class so the later Merge fills a TblCargosPruebasDataTable rather than a plain
		' DataTable.
		If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
			Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
			ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
			If (Not (ds.Tables("TblCargosPruebas")) Is Nothing) Then
				' The copy constructor copies only table-level settings; the columns come in
				' through the Merge below.
				MyBase.Tables.Add(New TblCargosPruebasDataTable(ds.Tables("TblCargosPruebas")))
			End If
			Me.DataSetName = ds.DataSetName
			Me.Prefix = ds.Prefix
			Me.Namespace = ds.Namespace
			Me.Locale = ds.Locale
			Me.CaseSensitive = ds.CaseSensitive
			Me.EnforceConstraints = ds.EnforceConstraints
			' MissingSchemaAction.Add brings the columns, and any other tables in the schema, into
			' this dataset; InitVars must follow so the cached field and the column fields are
			' bound.
			Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
			Me.InitVars()
		Else
			Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
		End If
		' Row data is read only after the schema is in place, because the data is loaded into the
		' tables that exist at this point.
		Me.GetSerializationData(info, context)
		' Handlers are attached last so the table additions made during loading do not trigger
		' SchemaChanged.
		Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
		AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
		AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
	End Sub

	''' <summary>
	''' Returns the cached field, not a lookup, so it depends on InitVars having run after any
	''' schema change.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
	 Global.System.ComponentModel.Browsable(False), _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
	Public ReadOnly Property TblCargosPruebas() As TblCargosPruebasDataTable
		Get
			Return Me.tableTblCargosPruebas
		End Get
	End Property

	''' <summary>
	''' The value lives in a private field, which is why Clone copies it across explicitly.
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
	''' Shadows the base property only to hide it from designer serialization; it returns the same
	''' collection.
	''' </summary>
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

	''' <summary>
	''' Rebuilds the schema with the same InitClass steps the public constructor uses.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Protected Overrides Sub InitializeDerivedDataSet()
		Me.BeginInit()
		Me.InitClass()
		Me.EndInit()
	End Sub

	''' <summary>
	''' The base Clone copies the schema into a new instance, but the clone's cached fields are not
	''' set by that copy, so InitVars binds them before the clone is returned.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Public Overrides Function Clone() As Global.System.Data.DataSet
		Dim cln As DsCargosPruebas = CType(MyBase.Clone(), DsCargosPruebas)
		cln.InitVars()
		cln.SchemaSerializationMode = Me.SchemaSerializationMode
		Return cln
	End Function

	''' <summary>
	''' Tables and relations are not persisted by the designer, because InitClass recreates them.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Protected Overrides Function ShouldSerializeTables() As Boolean
		Return False
	End Function

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Protected Overrides Function ShouldSerializeRelations() As Boolean
		Return False
	End Function

	''' <summary>
	''' Reads XML into this instance, rebuilding the schema from the stream when it carries one and
	''' otherwise reusing the existing schema.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
		If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
			' Reset drops the table that the constructor created, so the typed table added below
			' does not collide with it by name.
			Me.Reset()
			Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
			ds.ReadXml(reader)
			If (Not (ds.Tables("TblCargosPruebas")) Is Nothing) Then
				MyBase.Tables.Add(New TblCargosPruebasDataTable(ds.Tables("TblCargosPruebas")))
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
			' Without an embedded schema, the data is read into the existing TblCargosPruebas
			' table; InitVars then rebinds in case reading changed the tables.
			Me.ReadXml(reader)
			Me.InitVars()
		End If
	End Sub

	''' <summary>
	''' Writes the schema to memory and parses it back as an XmlSchema object.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
		Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
		Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
		' The stream is rewound after writing; otherwise the reader would start at the end and
		' find no schema.
		stream.Position = 0
		Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
	End Function

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Friend Overloads Sub InitVars()
		Me.InitVars(True)
	End Sub

	''' <summary>
	''' Looks the table up by name, so a table named TblCargosPruebas that is not a
	''' TblCargosPruebasDataTable makes the CType throw. Passing False skips rebinding the table's
	''' columns.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Friend Overloads Sub InitVars(ByVal initTable As Boolean)
		Me.tableTblCargosPruebas = CType(MyBase.Tables("TblCargosPruebas"), TblCargosPruebasDataTable)
		If (initTable = True) Then
			If (Not (Me.tableTblCargosPruebas) Is Nothing) Then
				Me.tableTblCargosPruebas.InitVars()
			End If
		End If
	End Sub

	''' <summary>
	''' Sets up the dataset identity and enforced constraints, then creates the one typed table;
	''' used both by the public constructor and by InitializeDerivedDataSet.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Sub InitClass()
		Me.DataSetName = "DsCargosPruebas"
		Me.Prefix = ""
		Me.Namespace = "http://tempuri.org/DsCargosPruebas.xsd"
		Me.EnforceConstraints = True
		Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
		' The table constructor creates its five columns.
		Me.tableTblCargosPruebas = New TblCargosPruebasDataTable()
		MyBase.Tables.Add(Me.tableTblCargosPruebas)
	End Sub

	''' <summary>
	''' Keeps the designer from persisting the table property, which InitClass recreates.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Function ShouldSerializeTblCargosPruebas() As Boolean
		Return False
	End Function

	''' <summary>
	''' Only removals need a refresh here; every path that adds tables calls InitVars itself
	''' afterwards.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
		If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
			Me.InitVars()
		End If
	End Sub

	''' <summary>
	''' Describes the dataset to XML serialization as a sequence holding an any element in the
	''' dataset's namespace, and makes sure xs holds the dataset schema exactly once.
	''' </summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
		Dim ds As DsCargosPruebas = New DsCargosPruebas()
		Dim schemaType As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
		Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
		Dim anyElement As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
		anyElement.Namespace = ds.Namespace
		sequence.Items.Add(anyElement)
		schemaType.Particle = sequence
		Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable()
		' Several schemas can share a target namespace, so each one is serialized and compared
		' with this dataset's schema byte by byte.
		If xs.Contains(dsSchema.TargetNamespace) Then
			Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
			Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
			Try
				Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
				dsSchema.Write(s1)
				Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator()
				Do While schemas.MoveNext()
					schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
					' Empties the reusable buffer before the next candidate schema is written into
					' it.
					s2.SetLength(0)
					schema.Write(s2)
					' Streams of different lengths cannot match, so the byte loop runs only when
					' the lengths are equal.
					If (s1.Length = s2.Length) Then
						s1.Position = 0
						s2.Position = 0
						' Advances while the bytes agree; for two 3-byte streams that differ at
						' the second byte, it stops with s1.Position = 2, so the check below
						' fails.
						Do While ((s1.Position <> s1.Length) AndAlso (s1.ReadByte() = s2.ReadByte()))
						Loop
						If (s1.Position = s1.Length) Then
							' An identical schema is already registered, so the set is left
							' unchanged.
							Return schemaType
						End If
					End If
				Loop
			Finally
				' Runs on the early Return as well, so both buffers are closed on every path.
				If (Not (s1) Is Nothing) Then
					s1.Close()
				End If
				If (Not (s2) Is Nothing) Then
					s2.Close()
				End If
			End Try
		End If
		' Reached only when no identical schema was found under the namespace.
		xs.Add(dsSchema)
		Return schemaType
	End Function

	''' <summary>
	''' Signature shared by the four typed row events of the table.
	''' </summary>
	Public Delegate Sub TblCargosPruebasRowChangeEventHandler(ByVal sender As Object, ByVal e As TblCargosPruebasRowChangeEvent)

	''' <summary>
	''' Typed table whose column fields are bound either by InitClass (new table) or by InitVars
	''' (clone, deserialization, schema merge).
	''' </summary>
	<Global.System.Serializable(), _
	 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"), _
	 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
	Public Class TblCargosPruebasDataTable
		Inherits Global.System.Data.DataTable
		Implements Global.System.Collections.IEnumerable

		''' <summary>
		''' Column references are cached so that row accessors avoid name lookups; they are valid
		''' only after InitClass or InitVars.
		''' </summary>
		Private columnidCargoSeleccionado As Global.System.Data.DataColumn

		Private columnidDisennoyPlanPruebas As Global.System.Data.DataColumn

		Private columnidCargo As Global.System.Data.DataColumn

		Private columnseleccionado As Global.System.Data.DataColumn

		Private columnSeleccion As Global.System.Data.DataColumn

		''' <summary>
		''' TableName is set before InitClass, so the table has its name before its columns are
		''' added.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Sub New()
			MyBase.New()
			Me.TableName = "TblCargosPruebas"
			Me.BeginInit()
			Me.InitClass()
			Me.EndInit()
		End Sub

		''' <summary>
		''' Copies only table-level settings from an untyped table; it creates no columns, so the
		''' caller must merge the schema in and call InitVars.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Friend Sub New(ByVal table As Global.System.Data.DataTable)
			MyBase.New()
			Me.TableName = table.TableName
			' Case sensitivity, locale and namespace are copied only when the source table
			' overrides its dataset's value; otherwise the new table keeps inheriting them.
			If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
				Me.CaseSensitive = table.CaseSensitive
			End If
			' Locales are compared by their names, not by reference.
			If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
				Me.Locale = table.Locale
			End If
			If (table.Namespace <> table.DataSet.Namespace) Then
				Me.Namespace = table.Namespace
			End If
			Me.Prefix = table.Prefix
			Me.MinimumCapacity = table.MinimumCapacity
		End Sub

		''' <summary>
		''' The base restores columns and rows from the payload, and InitVars then binds the cached
		''' column fields to them.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
			Me.InitVars()
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public ReadOnly Property idCargoSeleccionadoColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnidCargoSeleccionado
			End Get
		End Property

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public ReadOnly Property idDisennoyPlanPruebasColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnidDisennoyPlanPruebas
			End Get
		End Property

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public ReadOnly Property idCargoColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnidCargo
			End Get
		End Property

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public ReadOnly Property seleccionadoColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnseleccionado
			End Get
		End Property

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public ReadOnly Property SeleccionColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnSeleccion
			End Get
		End Property

		''' <summary>
		''' Counts every row in the Rows collection, including rows marked deleted whose changes
		''' have not been accepted.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Count() As Integer
			Get
				Return Me.Rows.Count
			End Get
		End Property

		''' <summary>
		''' Index is zero-based; an out-of-range index throws from the Rows collection, and the cast
		''' relies on NewRowFromBuilder producing typed rows.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Default ReadOnly Property Item(ByVal index As Integer) As TblCargosPruebasRow
			Get
				Return CType(Me.Rows(index), TblCargosPruebasRow)
			End Get
		End Property

		''' <summary>
		''' Each typed event fires after the matching base notification, wrapping the row and action
		''' in a TblCargosPruebasRowChangeEvent.
		''' </summary>
		Public Event TblCargosPruebasRowChanging As TblCargosPruebasRowChangeEventHandler

		Public Event TblCargosPruebasRowChanged As TblCargosPruebasRowChangeEventHandler

		Public Event TblCargosPruebasRowDeleting As TblCargosPruebasRowChangeEventHandler

		Public Event TblCargosPruebasRowDeleted As TblCargosPruebasRowChangeEventHandler

		''' <summary>
		''' The row should come from NewTblCargosPruebasRow on this table, because Rows.Add rejects
		''' a row that belongs to another table.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Overloads Sub AddTblCargosPruebasRow(ByVal row As TblCargosPruebasRow)
			Me.Rows.Add(row)
		End Sub

		''' <summary>
		''' Values map by position to the column order set in InitClass; for example, (1, 2, 3, 0,
		''' True) gives idCargoSeleccionado 1, idDisennoyPlanPruebas 2, idCargo 3, seleccionado 0
		''' and Seleccion True.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Overloads Function AddTblCargosPruebasRow(ByVal idCargoSeleccionado As Integer, ByVal idDisennoyPlanPruebas As Integer, ByVal idCargo As Integer, ByVal seleccionado As Integer, ByVal Seleccion As Boolean) As TblCargosPruebasRow
			Dim rowTblCargosPruebasRow As TblCargosPruebasRow = CType(Me.NewRow(), TblCargosPruebasRow)
			Dim columnValuesArray() As Object = New Object() {idCargoSeleccionado, idDisennoyPlanPruebas, idCargo, seleccionado, Seleccion}
			rowTblCargosPruebasRow.ItemArray = columnValuesArray
			Me.Rows.Add(rowTblCargosPruebasRow)
			Return rowTblCargosPruebasRow
		End Function

		''' <summary>
		''' Yields the rows as untyped objects; callers cast each one to TblCargosPruebasRow.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
			Return Me.Rows.GetEnumerator()
		End Function

		''' <summary>
		''' The base Clone builds its copy through CreateInstance, so the cast holds; InitVars then
		''' binds the copy's column fields.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Overrides Function Clone() As Global.System.Data.DataTable
			Dim cln As TblCargosPruebasDataTable = CType(MyBase.Clone(), TblCargosPruebasDataTable)
			cln.InitVars()
			Return cln
		End Function

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
			Return New TblCargosPruebasDataTable()
		End Function

		''' <summary>
		''' Binds the fields by column name; a name missing from Columns leaves its field as
		''' Nothing.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Friend Sub InitVars()
			Me.columnidCargoSeleccionado = MyBase.Columns("idCargoSeleccionado")
			Me.columnidDisennoyPlanPruebas = MyBase.Columns("idDisennoyPlanPruebas")
			Me.columnidCargo = MyBase.Columns("idCargo")
			Me.columnseleccionado = MyBase.Columns("seleccionado")
			Me.columnSeleccion = MyBase.Columns("Seleccion")
		End Sub

		''' <summary>
		''' The order of the Columns.Add calls fixes the positions used by ItemArray in
		''' AddTblCargosPruebasRow.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Private Sub InitClass()
			Me.columnidCargoSeleccionado = New Global.System.Data.DataColumn("idCargoSeleccionado", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnidCargoSeleccionado)
			Me.columnidDisennoyPlanPruebas = New Global.System.Data.DataColumn("idDisennoyPlanPruebas", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnidDisennoyPlanPruebas)
			Me.columnidCargo = New Global.System.Data.DataColumn("idCargo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnidCargo)
			Me.columnseleccionado = New Global.System.Data.DataColumn("seleccionado", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnseleccionado)
			' Seleccion is the only Boolean column; the other four hold Integer values.
			Me.columnSeleccion = New Global.System.Data.DataColumn("Seleccion", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnSeleccion)
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Function NewTblCargosPruebasRow() As TblCargosPruebasRow
			Return CType(Me.NewRow(), TblCargosPruebasRow)
		End Function

		''' <summary>
		''' Makes NewRow and every row the table creates a TblCargosPruebasRow, which the casts in
		''' this class depend on.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
			Return New TblCargosPruebasRow(builder)
		End Function

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Protected Overrides Function GetRowType() As Global.System.Type
			Return GetType(TblCargosPruebasRow)
		End Function

		''' <summary>
		''' The base handler runs first, then the typed event receives the same row and action.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
			MyBase.OnRowChanged(e)
			RaiseEvent TblCargosPruebasRowChanged(Me, New TblCargosPruebasRowChangeEvent(CType(e.Row, TblCargosPruebasRow), e.Action))
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
			MyBase.OnRowChanging(e)
			RaiseEvent TblCargosPruebasRowChanging(Me, New TblCargosPruebasRowChangeEvent(CType(e.Row, TblCargosPruebasRow), e.Action))
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
			MyBase.OnRowDeleted(e)
			RaiseEvent TblCargosPruebasRowDeleted(Me, New TblCargosPruebasRowChangeEvent(CType(e.Row, TblCargosPruebasRow), e.Action))
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
			MyBase.OnRowDeleting(e)
			RaiseEvent TblCargosPruebasRowDeleting(Me, New TblCargosPruebasRowChangeEvent(CType(e.Row, TblCargosPruebasRow), e.Action))
		End Sub

		''' <summary>
		''' Rows.Remove takes the row out of the collection instead of leaving it marked as deleted.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Sub RemoveTblCargosPruebasRow(ByVal row As TblCargosPruebasRow)
			Me.Rows.Remove(row)
		End Sub

		''' <summary>
		''' Describes the table for XML serialization: optional schema content followed by one
		''' required diffgram element, plus fixed attributes naming the dataset namespace and the
		''' table type, and registers the dataset schema in xs the same way GetTypedDataSetSchema
		''' does.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
			Dim schemaType As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
			Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
			Dim ds As DsCargosPruebas = New DsCargosPruebas()
			Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
			any1.Namespace = "http://www.w3.org/2001/XMLSchema"
			any1.MinOccurs = New Decimal(0)
			' Decimal.MaxValue is how an unbounded maxOccurs is expressed for XmlSchemaAny.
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
			schemaType.Attributes.Add(attribute1)
			Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
			attribute2.Name = "tableTypeName"
			attribute2.FixedValue = "TblCargosPruebasDataTable"
			schemaType.Attributes.Add(attribute2)
			schemaType.Particle = sequence
			Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable()
			' As in GetTypedDataSetSchema, an identical serialized copy already in xs means the
			' schema is not added again.
			If xs.Contains(dsSchema.TargetNamespace) Then
				Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
				Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
				Try
					Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
					dsSchema.Write(s1)
					Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator()
					Do While schemas.MoveNext()
						schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
						s2.SetLength(0)
						schema.Write(s2)
						If (s1.Length = s2.Length) Then
							s1.Position = 0
							s2.Position = 0
							Do While ((s1.Position <> s1.Length) AndAlso (s1.ReadByte() = s2.ReadByte()))
							Loop
							If (s1.Position = s1.Length) Then
								Return schemaType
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
			Return schemaType
		End Function
	End Class

	''' <summary>
	''' Typed row whose properties read and write through the column objects cached on its table.
	''' </summary>
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
	Public Class TblCargosPruebasRow
		Inherits Global.System.Data.DataRow

		''' <summary>
		''' Set once from the owning table at construction and used by every accessor.
		''' </summary>
		Private tableTblCargosPruebas As TblCargosPruebasDataTable

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
			MyBase.New(rb)
			Me.tableTblCargosPruebas = CType(Me.Table, TblCargosPruebasDataTable)
		End Sub

		''' <summary>
		''' A DBNull value fails the Integer cast, and that InvalidCastException is rethrown as a
		''' StrongTypingException naming the column and table; call IsidCargoSeleccionadoNull first
		''' when the value may be missing.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Property idCargoSeleccionado() As Integer
			Get
				Try
					Return CType(Me(Me.tableTblCargosPruebas.idCargoSeleccionadoColumn), Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idCargoSeleccionado' de la tabla 'TblCargosPruebas' es DBNull.", e)
				End Try
			End Get
			Set(ByVal value As Integer)
				' Writing through the indexer raises the table's changing and changed events, and
				' with them the typed events.
				Me(Me.tableTblCargosPruebas.idCargoSeleccionadoColumn) = value
			End Set
		End Property

		''' <summary>
		''' Same DBNull rule as idCargoSeleccionado: check IsidDisennoyPlanPruebasNull before
		''' reading.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Property idDisennoyPlanPruebas() As Integer
			Get
				Try
					Return CType(Me(Me.tableTblCargosPruebas.idDisennoyPlanPruebasColumn), Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idDisennoyPlanPruebas' de la tabla 'TblCargosPruebas' es DBNull.", e)
				End Try
			End Get
			Set(ByVal value As Integer)
				Me(Me.tableTblCargosPruebas.idDisennoyPlanPruebasColumn) = value
			End Set
		End Property

		''' <summary>
		''' Reading a DBNull value throws a StrongTypingException; use IsidCargoNull to test first.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Property idCargo() As Integer
			Get
				Try
					Return CType(Me(Me.tableTblCargosPruebas.idCargoColumn), Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idCargo' de la tabla 'TblCargosPruebas' es DBNull.", e)
				End Try
			End Get
			Set(ByVal value As Integer)
				Me(Me.tableTblCargosPruebas.idCargoColumn) = value
			End Set
		End Property

		''' <summary>
		''' The column is Integer, not Boolean; a DBNull value throws a StrongTypingException when
		''' read.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Property seleccionado() As Integer
			Get
				Try
					Return CType(Me(Me.tableTblCargosPruebas.seleccionadoColumn), Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("El valor de la columna 'seleccionado' de la tabla 'TblCargosPruebas' es DBNull.", e)
				End Try
			End Get
			Set(ByVal value As Integer)
				Me(Me.tableTblCargosPruebas.seleccionadoColumn) = value
			End Set
		End Property

		''' <summary>
		''' The only Boolean accessor; a DBNull value throws a StrongTypingException, so check
		''' IsSeleccionNull first.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Property Seleccion() As Boolean
			Get
				Try
					Return CType(Me(Me.tableTblCargosPruebas.SeleccionColumn), Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Seleccion' de la tabla 'TblCargosPruebas' es DBNull.", e)
				End Try
			End Get
			Set(ByVal value As Boolean)
				Me(Me.tableTblCargosPruebas.SeleccionColumn) = value
			End Set
		End Property

		''' <summary>
		''' The Is...Null and Set...Null pairs give the only way to test for and store a missing
		''' value, because the typed properties cannot hold one.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Function IsidCargoSeleccionadoNull() As Boolean
			Return Me.IsNull(Me.tableTblCargosPruebas.idCargoSeleccionadoColumn)
		End Function

		''' <summary>
		''' Stores DBNull, after which the typed getter throws until a value is written again.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Sub SetidCargoSeleccionadoNull()
			Me(Me.tableTblCargosPruebas.idCargoSeleccionadoColumn) = Global.System.Convert.DBNull
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Function IsidDisennoyPlanPruebasNull() As Boolean
			Return Me.IsNull(Me.tableTblCargosPruebas.idDisennoyPlanPruebasColumn)
		End Function

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Sub SetidDisennoyPlanPruebasNull()
			Me(Me.tableTblCargosPruebas.idDisennoyPlanPruebasColumn) = Global.System.Convert.DBNull
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Function IsidCargoNull() As Boolean
			Return Me.IsNull(Me.tableTblCargosPruebas.idCargoColumn)
		End Function

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Sub SetidCargoNull()
			Me(Me.tableTblCargosPruebas.idCargoColumn) = Global.System.Convert.DBNull
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Function IsseleccionadoNull() As Boolean
			Return Me.IsNull(Me.tableTblCargosPruebas.seleccionadoColumn)
		End Function

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Sub SetseleccionadoNull()
			Me(Me.tableTblCargosPruebas.seleccionadoColumn) = Global.System.Convert.DBNull
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Function IsSeleccionNull() As Boolean
			Return Me.IsNull(Me.tableTblCargosPruebas.SeleccionColumn)
		End Function

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Sub SetSeleccionNull()
			Me(Me.tableTblCargosPruebas.SeleccionColumn) = Global.System.Convert.DBNull
		End Sub
	End Class

	''' <summary>
	''' Carries the typed row and its DataRowAction to handlers of the four table events; both
	''' values are fixed at construction.
	''' </summary>
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
	Public Class TblCargosPruebasRowChangeEvent
		Inherits Global.System.EventArgs

		Private eventRow As TblCargosPruebasRow

		''' <summary>
		''' The DataRowAction passed unchanged from the base event arguments, such as Add, Change or
		''' Delete.
		''' </summary>
		Private eventAction As Global.System.Data.DataRowAction

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public Sub New(ByVal row As TblCargosPruebasRow, ByVal action As Global.System.Data.DataRowAction)
			MyBase.New()
			Me.eventRow = row
			Me.eventAction = action
		End Sub

		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
		Public ReadOnly Property Row() As TblCargosPruebasRow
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
