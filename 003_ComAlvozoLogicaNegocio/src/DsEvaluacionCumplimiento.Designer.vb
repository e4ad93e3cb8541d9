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
 Global.System.Xml.Serialization.XmlRootAttribute("DsEvaluacionCumplimiento"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DsEvaluacionCumplimiento
    Inherits Global.System.Data.DataSet
    
    Private tableTblEvaluacionCumplimiento As TblEvaluacionCumplimientoDataTable
    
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
            If (Not (ds.Tables("TblEvaluacionCumplimiento")) Is Nothing) Then
                MyBase.Tables.Add(New TblEvaluacionCumplimientoDataTable(ds.Tables("TblEvaluacionCumplimiento")))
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
    Public ReadOnly Property TblEvaluacionCumplimiento() As TblEvaluacionCumplimientoDataTable
        Get
            Return Me.tableTblEvaluacionCumplimiento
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
        Dim cln As DsEvaluacionCumplimiento = CType(MyBase.Clone,DsEvaluacionCumplimiento)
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
            If (Not (ds.Tables("TblEvaluacionCumplimiento")) Is Nothing) Then
                MyBase.Tables.Add(New TblEvaluacionCumplimientoDataTable(ds.Tables("TblEvaluacionCumplimiento")))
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
        Me.tableTblEvaluacionCumplimiento = CType(MyBase.Tables("TblEvaluacionCumplimiento"),TblEvaluacionCumplimientoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblEvaluacionCumplimiento) Is Nothing) Then
                Me.tableTblEvaluacionCumplimiento.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsEvaluacionCumplimiento"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsEvaluacionCumplimiento.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblEvaluacionCumplimiento = New TblEvaluacionCumplimientoDataTable()
        MyBase.Tables.Add(Me.tableTblEvaluacionCumplimiento)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblEvaluacionCumplimiento() As Boolean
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
        Dim ds As DsEvaluacionCumplimiento = New DsEvaluacionCumplimiento()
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
    
    Public Delegate Sub TblEvaluacionCumplimientoRowChangeEventHandler(ByVal sender As Object, ByVal e As TblEvaluacionCumplimientoRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TblEvaluacionCumplimientoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private   columnidEvaluacionCumplimiento As Global.System.Data.DataColumn
        
        Private   columnidSitioSeleccionado As Global.System.Data.DataColumn
        
        Private   columnidEstudioAmenaza As Global.System.Data.DataColumn
        
        Private   columnpuntajeMaximoposible As Global.System.Data.DataColumn
        
        Private   columnpuntajeobtenido As Global.System.Data.DataColumn
        
        Private   columnporcentajeCumplimiento As Global.System.Data.DataColumn
        
        Private   columnidRangoPorcentaje As Global.System.Data.DataColumn
        
        Private   columnidEtapa As Global.System.Data.DataColumn
        
        Private   columndescripcionHallazgo As Global.System.Data.DataColumn
        
        Private   columnCausasHallazgo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblEvaluacionCumplimiento"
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
        Public ReadOnly Property idEvaluacionCumplimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEvaluacionCumplimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idSitioSeleccionadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidSitioSeleccionado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEstudioAmenazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEstudioAmenaza
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property puntajeMaximoposibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpuntajeMaximoposible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property puntajeobtenidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpuntajeobtenido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property porcentajeCumplimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnporcentajeCumplimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idRangoPorcentajeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidRangoPorcentaje
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEtapaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEtapa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descripcionHallazgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionHallazgo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CausasHallazgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCausasHallazgo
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblEvaluacionCumplimientoRow
            Get
                Return CType(Me.Rows(index),TblEvaluacionCumplimientoRow)
            End Get
        End Property
        
        Public Event TblEvaluacionCumplimientoRowChanging As TblEvaluacionCumplimientoRowChangeEventHandler
        
        Public Event TblEvaluacionCumplimientoRowChanged As TblEvaluacionCumplimientoRowChangeEventHandler
        
        Public Event TblEvaluacionCumplimientoRowDeleting As TblEvaluacionCumplimientoRowChangeEventHandler
        
        Public Event TblEvaluacionCumplimientoRowDeleted As TblEvaluacionCumplimientoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblEvaluacionCumplimientoRow(ByVal row As TblEvaluacionCumplimientoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblEvaluacionCumplimientoRow( _
                    ByVal idEvaluacionCumplimiento As Integer,  _
                    ByVal idSitioSeleccionado As Integer,  _
                    ByVal idEstudioAmenaza As Integer,  _
                    ByVal puntajeMaximoposible As Decimal,  _
                    ByVal puntajeobtenido As Decimal,  _
                    ByVal porcentajeCumplimiento As Decimal,  _
                    ByVal idRangoPorcentaje As Integer,  _
                    ByVal idEtapa As String,  _
                    ByVal descripcionHallazgo As String,  _
                    ByVal CausasHallazgo As String) As TblEvaluacionCumplimientoRow
            Dim rowTblEvaluacionCumplimientoRow As TblEvaluacionCumplimientoRow = CType(Me.NewRow,TblEvaluacionCumplimientoRow)
            Dim columnValuesArray() As Object = New Object() {idEvaluacionCumplimiento, idSitioSeleccionado, idEstudioAmenaza, puntajeMaximoposible, puntajeobtenido, porcentajeCumplimiento, idRangoPorcentaje, idEtapa, descripcionHallazgo, CausasHallazgo}
            rowTblEvaluacionCumplimientoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblEvaluacionCumplimientoRow)
            Return rowTblEvaluacionCumplimientoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblEvaluacionCumplimientoDataTable = CType(MyBase.Clone,TblEvaluacionCumplimientoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblEvaluacionCumplimientoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidEvaluacionCumplimiento = MyBase.Columns("idEvaluacionCumplimiento")
            Me.columnidSitioSeleccionado = MyBase.Columns("idSitioSeleccionado")
            Me.columnidEstudioAmenaza = MyBase.Columns("idEstudioAmenaza")
            Me.columnpuntajeMaximoposible = MyBase.Columns("puntajeMaximoposible")
            Me.columnpuntajeobtenido = MyBase.Columns("puntajeobtenido")
            Me.columnporcentajeCumplimiento = MyBase.Columns("porcentajeCumplimiento")
            Me.columnidRangoPorcentaje = MyBase.Columns("idRangoPorcentaje")
            Me.columnidEtapa = MyBase.Columns("idEtapa")
            Me.columndescripcionHallazgo = MyBase.Columns("descripcionHallazgo")
            Me.columnCausasHallazgo = MyBase.Columns("CausasHallazgo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidEvaluacionCumplimiento = New Global.System.Data.DataColumn("idEvaluacionCumplimiento", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEvaluacionCumplimiento)
            Me.columnidSitioSeleccionado = New Global.System.Data.DataColumn("idSitioSeleccionado", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidSitioSeleccionado)
            Me.columnidEstudioAmenaza = New Global.System.Data.DataColumn("idEstudioAmenaza", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEstudioAmenaza)
            Me.columnpuntajeMaximoposible = New Global.System.Data.DataColumn("puntajeMaximoposible", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpuntajeMaximoposible)
            Me.columnpuntajeobtenido = New Global.System.Data.DataColumn("puntajeobtenido", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpuntajeobtenido)
            Me.columnporcentajeCumplimiento = New Global.System.Data.DataColumn("porcentajeCumplimiento", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporcentajeCumplimiento)
            Me.columnidRangoPorcentaje = New Global.System.Data.DataColumn("idRangoPorcentaje", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidRangoPorcentaje)
            Me.columnidEtapa = New Global.System.Data.DataColumn("idEtapa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEtapa)
            Me.columndescripcionHallazgo = New Global.System.Data.DataColumn("descripcionHallazgo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionHallazgo)
            Me.columnCausasHallazgo = New Global.System.Data.DataColumn("CausasHallazgo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCausasHallazgo)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblEvaluacionCumplimientoRow() As TblEvaluacionCumplimientoRow
            Return CType(Me.NewRow,TblEvaluacionCumplimientoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblEvaluacionCumplimientoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblEvaluacionCumplimientoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblEvaluacionCumplimientoRowChangedEvent) Is Nothing) Then
                RaiseEvent TblEvaluacionCumplimientoRowChanged(Me, New TblEvaluacionCumplimientoRowChangeEvent(CType(e.Row,TblEvaluacionCumplimientoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblEvaluacionCumplimientoRowChangingEvent) Is Nothing) Then
                RaiseEvent TblEvaluacionCumplimientoRowChanging(Me, New TblEvaluacionCumplimientoRowChangeEvent(CType(e.Row,TblEvaluacionCumplimientoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblEvaluacionCumplimientoRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblEvaluacionCumplimientoRowDeleted(Me, New TblEvaluacionCumplimientoRowChangeEvent(CType(e.Row,TblEvaluacionCumplimientoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblEvaluacionCumplimientoRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblEvaluacionCumplimientoRowDeleting(Me, New TblEvaluacionCumplimientoRowChangeEvent(CType(e.Row,TblEvaluacionCumplimientoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblEvaluacionCumplimientoRow(ByVal row As TblEvaluacionCumplimientoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsEvaluacionCumplimiento = New DsEvaluacionCumplimiento()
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
            attribute2.FixedValue = "TblEvaluacionCumplimientoDataTable"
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
    Public Class TblEvaluacionCumplimientoRow
        Inherits Global.System.Data.DataRow
        
        Private tableTblEvaluacionCumplimiento As TblEvaluacionCumplimientoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblEvaluacionCumplimiento = CType(Me.Table,TblEvaluacionCumplimientoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEvaluacionCumplimiento() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.idEvaluacionCumplimientoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEvaluacionCumplimiento' de la tabla 'TblEvaluacionCumplimien"& _ 
                            "to' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.idEvaluacionCumplimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idSitioSeleccionado() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.idSitioSeleccionadoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idSitioSeleccionado' de la tabla 'TblEvaluacionCumplimiento' es"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.idSitioSeleccionadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEstudioAmenaza() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.idEstudioAmenazaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEstudioAmenaza' de la tabla 'TblEvaluacionCumplimiento' es D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.idEstudioAmenazaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property puntajeMaximoposible() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.puntajeMaximoposibleColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeMaximoposible' de la tabla 'TblEvaluacionCumplimiento' "& _ 
                            "es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.puntajeMaximoposibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property puntajeobtenido() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.puntajeobtenidoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeobtenido' de la tabla 'TblEvaluacionCumplimiento' es D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.puntajeobtenidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property porcentajeCumplimiento() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.porcentajeCumplimientoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'porcentajeCumplimiento' de la tabla 'TblEvaluacionCumplimient"& _ 
                            "o' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.porcentajeCumplimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idRangoPorcentaje() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.idRangoPorcentajeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idRangoPorcentaje' de la tabla 'TblEvaluacionCumplimiento' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.idRangoPorcentajeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEtapa() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.idEtapaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEtapa' de la tabla 'TblEvaluacionCumplimiento' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.idEtapaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcionHallazgo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.descripcionHallazgoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionHallazgo' de la tabla 'TblEvaluacionCumplimiento' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.descripcionHallazgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CausasHallazgo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblEvaluacionCumplimiento.CausasHallazgoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CausasHallazgo' de la tabla 'TblEvaluacionCumplimiento' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblEvaluacionCumplimiento.CausasHallazgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEvaluacionCumplimientoNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.idEvaluacionCumplimientoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEvaluacionCumplimientoNull()
            Me(Me.tableTblEvaluacionCumplimiento.idEvaluacionCumplimientoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidSitioSeleccionadoNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.idSitioSeleccionadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidSitioSeleccionadoNull()
            Me(Me.tableTblEvaluacionCumplimiento.idSitioSeleccionadoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEstudioAmenazaNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.idEstudioAmenazaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEstudioAmenazaNull()
            Me(Me.tableTblEvaluacionCumplimiento.idEstudioAmenazaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspuntajeMaximoposibleNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.puntajeMaximoposibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpuntajeMaximoposibleNull()
            Me(Me.tableTblEvaluacionCumplimiento.puntajeMaximoposibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspuntajeobtenidoNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.puntajeobtenidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpuntajeobtenidoNull()
            Me(Me.tableTblEvaluacionCumplimiento.puntajeobtenidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsporcentajeCumplimientoNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.porcentajeCumplimientoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetporcentajeCumplimientoNull()
            Me(Me.tableTblEvaluacionCumplimiento.porcentajeCumplimientoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidRangoPorcentajeNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.idRangoPorcentajeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidRangoPorcentajeNull()
            Me(Me.tableTblEvaluacionCumplimiento.idRangoPorcentajeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEtapaNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.idEtapaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEtapaNull()
            Me(Me.tableTblEvaluacionCumplimiento.idEtapaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionHallazgoNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.descripcionHallazgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionHallazgoNull()
            Me(Me.tableTblEvaluacionCumplimiento.descripcionHallazgoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCausasHallazgoNull() As Boolean
            Return Me.IsNull(Me.tableTblEvaluacionCumplimiento.CausasHallazgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCausasHallazgoNull()
            Me(Me.tableTblEvaluacionCumplimiento.CausasHallazgoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblEvaluacionCumplimientoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TblEvaluacionCumplimientoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblEvaluacionCumplimientoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblEvaluacionCumplimientoRow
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
