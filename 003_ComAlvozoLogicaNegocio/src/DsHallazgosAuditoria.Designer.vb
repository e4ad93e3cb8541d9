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
 Global.System.Xml.Serialization.XmlRootAttribute("DsHallazgosAuditoria"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DsHallazgosAuditoria
    Inherits Global.System.Data.DataSet
    
    Private tableTblHallazgosAuditoria As TblHallazgosAuditoriaDataTable
    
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
            If (Not (ds.Tables("TblHallazgosAuditoria")) Is Nothing) Then
                MyBase.Tables.Add(New TblHallazgosAuditoriaDataTable(ds.Tables("TblHallazgosAuditoria")))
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
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property TblHallazgosAuditoria() As TblHallazgosAuditoriaDataTable
        Get
            Return Me.tableTblHallazgosAuditoria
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
        Dim cln As DsHallazgosAuditoria = CType(MyBase.Clone,DsHallazgosAuditoria)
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
            If (Not (ds.Tables("TblHallazgosAuditoria")) Is Nothing) Then
                MyBase.Tables.Add(New TblHallazgosAuditoriaDataTable(ds.Tables("TblHallazgosAuditoria")))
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
        Me.tableTblHallazgosAuditoria = CType(MyBase.Tables("TblHallazgosAuditoria"),TblHallazgosAuditoriaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblHallazgosAuditoria) Is Nothing) Then
                Me.tableTblHallazgosAuditoria.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsHallazgosAuditoria"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsHallazgosAuditoria.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblHallazgosAuditoria = New TblHallazgosAuditoriaDataTable()
        MyBase.Tables.Add(Me.tableTblHallazgosAuditoria)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblHallazgosAuditoria() As Boolean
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
        Dim ds As DsHallazgosAuditoria = New DsHallazgosAuditoria()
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TblHallazgosAuditoriaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidHallazgo As Global.System.Data.DataColumn
        
        Private columnidAmenaza As Global.System.Data.DataColumn
        
        Private columnidEscenario As Global.System.Data.DataColumn
        
        Private columnidEstudio As Global.System.Data.DataColumn
        
        Private columndescripcionHallazgo As Global.System.Data.DataColumn
        
        Private columncausas As Global.System.Data.DataColumn
        
        Private columnidImpacto As Global.System.Data.DataColumn
        
        Private columnDescripcionImpacto As Global.System.Data.DataColumn
        
        Private columnidEstandarComparacion As Global.System.Data.DataColumn
        
        Private columndescripcionEstandarComparacion As Global.System.Data.DataColumn
        
        Private columnidAuditor As Global.System.Data.DataColumn
        
        Private columnfechaElaboracion As Global.System.Data.DataColumn
        
        Private columnidSupervisor As Global.System.Data.DataColumn
        
        Private columnfechaRevision As Global.System.Data.DataColumn
        
        Private columnEstado As Global.System.Data.DataColumn
        
        Private columnTipoHallazgo As Global.System.Data.DataColumn
        
        Private columnTipoInforme As Global.System.Data.DataColumn
        
        Private columnidMenu As Global.System.Data.DataColumn
        
        Private columnidRecomendacion As Global.System.Data.DataColumn
        
        Private columndescripcion As Global.System.Data.DataColumn
        
        Private columndetalle As Global.System.Data.DataColumn
        
        Private columnidPrioridad As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblHallazgosAuditoria"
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
        Public ReadOnly Property idHallazgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidHallazgo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idAmenazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidAmenaza
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEscenarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEscenario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEstudioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEstudio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descripcionHallazgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionHallazgo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property causasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncausas
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idImpactoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidImpacto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescripcionImpactoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescripcionImpacto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEstandarComparacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEstandarComparacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descripcionEstandarComparacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionEstandarComparacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idAuditorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidAuditor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fechaElaboracionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaElaboracion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idSupervisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidSupervisor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fechaRevisionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaRevision
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EstadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TipoHallazgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoHallazgo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TipoInformeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoInforme
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idMenuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidMenu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idRecomendacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidRecomendacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descripcionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property detalleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idPrioridadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidPrioridad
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblHallazgosAuditoriaRow
            Get
                Return CType(Me.Rows(index),TblHallazgosAuditoriaRow)
            End Get
        End Property
        
        Public Event TblHallazgosAuditoriaRowChanging As TblHallazgosAuditoriaRowChangeEventHandler
        
        Public Event TblHallazgosAuditoriaRowChanged As TblHallazgosAuditoriaRowChangeEventHandler
        
        Public Event TblHallazgosAuditoriaRowDeleting As TblHallazgosAuditoriaRowChangeEventHandler
        
        Public Event TblHallazgosAuditoriaRowDeleted As TblHallazgosAuditoriaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblHallazgosAuditoriaRow(ByVal row As TblHallazgosAuditoriaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblHallazgosAuditoriaRow( _
                    ByVal idHallazgo As Integer,  _
                    ByVal idAmenaza As Integer,  _
                    ByVal idEscenario As Integer,  _
                    ByVal idEstudio As Decimal,  _
                    ByVal descripcionHallazgo As Decimal,  _
                    ByVal causas As Decimal,  _
                    ByVal idImpacto As Integer,  _
                    ByVal DescripcionImpacto As String,  _
                    ByVal idEstandarComparacion As String,  _
                    ByVal descripcionEstandarComparacion As String,  _
                    ByVal idAuditor As String,  _
                    ByVal fechaElaboracion As String,  _
                    ByVal idSupervisor As String,  _
                    ByVal fechaRevision As String,  _
                    ByVal Estado As String,  _
                    ByVal TipoHallazgo As String,  _
                    ByVal TipoInforme As String,  _
                    ByVal idMenu As String,  _
                    ByVal idRecomendacion As String,  _
                    ByVal descripcion As String,  _
                    ByVal detalle As String,  _
                    ByVal idPrioridad As String) As TblHallazgosAuditoriaRow
            Dim rowTblHallazgosAuditoriaRow As TblHallazgosAuditoriaRow = CType(Me.NewRow,TblHallazgosAuditoriaRow)
            Dim columnValuesArray() As Object = New Object() {idHallazgo, idAmenaza, idEscenario, idEstudio, descripcionHallazgo, causas, idImpacto, DescripcionImpacto, idEstandarComparacion, descripcionEstandarComparacion, idAuditor, fechaElaboracion, idSupervisor, fechaRevision, Estado, TipoHallazgo, TipoInforme, idMenu, idRecomendacion, descripcion, detalle, idPrioridad}
            rowTblHallazgosAuditoriaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblHallazgosAuditoriaRow)
            Return rowTblHallazgosAuditoriaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblHallazgosAuditoriaDataTable = CType(MyBase.Clone,TblHallazgosAuditoriaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblHallazgosAuditoriaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidHallazgo = MyBase.Columns("idHallazgo")
            Me.columnidAmenaza = MyBase.Columns("idAmenaza")
            Me.columnidEscenario = MyBase.Columns("idEscenario")
            Me.columnidEstudio = MyBase.Columns("idEstudio")
            Me.columndescripcionHallazgo = MyBase.Columns("descripcionHallazgo")
            Me.columncausas = MyBase.Columns("causas")
            Me.columnidImpacto = MyBase.Columns("idImpacto")
            Me.columnDescripcionImpacto = MyBase.Columns("DescripcionImpacto")
            Me.columnidEstandarComparacion = MyBase.Columns("idEstandarComparacion")
            Me.columndescripcionEstandarComparacion = MyBase.Columns("descripcionEstandarComparacion")
            Me.columnidAuditor = MyBase.Columns("idAuditor")
            Me.columnfechaElaboracion = MyBase.Columns("fechaElaboracion")
            Me.columnidSupervisor = MyBase.Columns("idSupervisor")
            Me.columnfechaRevision = MyBase.Columns("fechaRevision")
            Me.columnEstado = MyBase.Columns("Estado")
            Me.columnTipoHallazgo = MyBase.Columns("TipoHallazgo")
            Me.columnTipoInforme = MyBase.Columns("TipoInforme")
            Me.columnidMenu = MyBase.Columns("idMenu")
            Me.columnidRecomendacion = MyBase.Columns("idRecomendacion")
            Me.columndescripcion = MyBase.Columns("descripcion")
            Me.columndetalle = MyBase.Columns("detalle")
            Me.columnidPrioridad = MyBase.Columns("idPrioridad")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidHallazgo = New Global.System.Data.DataColumn("idHallazgo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidHallazgo)
            Me.columnidAmenaza = New Global.System.Data.DataColumn("idAmenaza", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidAmenaza)
            Me.columnidEscenario = New Global.System.Data.DataColumn("idEscenario", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEscenario)
            Me.columnidEstudio = New Global.System.Data.DataColumn("idEstudio", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEstudio)
            Me.columndescripcionHallazgo = New Global.System.Data.DataColumn("descripcionHallazgo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionHallazgo)
            Me.columncausas = New Global.System.Data.DataColumn("causas", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncausas)
            Me.columnidImpacto = New Global.System.Data.DataColumn("idImpacto", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidImpacto)
            Me.columnDescripcionImpacto = New Global.System.Data.DataColumn("DescripcionImpacto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescripcionImpacto)
            Me.columnidEstandarComparacion = New Global.System.Data.DataColumn("idEstandarComparacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEstandarComparacion)
            Me.columndescripcionEstandarComparacion = New Global.System.Data.DataColumn("descripcionEstandarComparacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionEstandarComparacion)
            Me.columnidAuditor = New Global.System.Data.DataColumn("idAuditor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidAuditor)
            Me.columnfechaElaboracion = New Global.System.Data.DataColumn("fechaElaboracion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechaElaboracion)
            Me.columnidSupervisor = New Global.System.Data.DataColumn("idSupervisor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidSupervisor)
            Me.columnfechaRevision = New Global.System.Data.DataColumn("fechaRevision", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechaRevision)
            Me.columnEstado = New Global.System.Data.DataColumn("Estado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstado)
            Me.columnTipoHallazgo = New Global.System.Data.DataColumn("TipoHallazgo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoHallazgo)
            Me.columnTipoInforme = New Global.System.Data.DataColumn("TipoInforme", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoInforme)
            Me.columnidMenu = New Global.System.Data.DataColumn("idMenu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidMenu)
            Me.columnidRecomendacion = New Global.System.Data.DataColumn("idRecomendacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidRecomendacion)
            Me.columndescripcion = New Global.System.Data.DataColumn("descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcion)
            Me.columndetalle = New Global.System.Data.DataColumn("detalle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalle)
            Me.columnidPrioridad = New Global.System.Data.DataColumn("idPrioridad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidPrioridad)
            Me.columnidHallazgo.Caption = "idHistoricoExpoRiesgo"
            Me.columnidAmenaza.Caption = "idPlanAnualAuditoria"
            Me.columnidEscenario.Caption = "idEmpresaAuditada"
            Me.columnidEstudio.Caption = "puntajeMaximoPosible"
            Me.columndescripcionHallazgo.Caption = "puntajeObtenido"
            Me.columncausas.Caption = "porcentajeObtenido"
            Me.columnidImpacto.Caption = "ranking"
            Me.columnDescripcionImpacto.Caption = "nombreEmpresa"
            Me.columnDescripcionImpacto.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblHallazgosAuditoriaRow() As TblHallazgosAuditoriaRow
            Return CType(Me.NewRow,TblHallazgosAuditoriaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblHallazgosAuditoriaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblHallazgosAuditoriaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TblHallazgosAuditoriaRowChanged(Me, New TblHallazgosAuditoriaRowChangeEvent(CType(e.Row,TblHallazgosAuditoriaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TblHallazgosAuditoriaRowChanging(Me, New TblHallazgosAuditoriaRowChangeEvent(CType(e.Row,TblHallazgosAuditoriaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TblHallazgosAuditoriaRowDeleted(Me, New TblHallazgosAuditoriaRowChangeEvent(CType(e.Row,TblHallazgosAuditoriaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TblHallazgosAuditoriaRowDeleting(Me, New TblHallazgosAuditoriaRowChangeEvent(CType(e.Row,TblHallazgosAuditoriaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblHallazgosAuditoriaRow(ByVal row As TblHallazgosAuditoriaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsHallazgosAuditoria = New DsHallazgosAuditoria()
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
            attribute2.FixedValue = "TblHallazgosAuditoriaDataTable"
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
    Public Class TblHallazgosAuditoriaRow
        Inherits Global.System.Data.DataRow
        
        Private tableTblHallazgosAuditoria As TblHallazgosAuditoriaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblHallazgosAuditoria = CType(Me.Table,TblHallazgosAuditoriaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idHallazgo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idHallazgoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idHallazgo' de la tabla 'TblHallazgosAuditoria' es DBNull."& _ 
                            "",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idHallazgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idAmenaza() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idAmenazaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idAmenaza' de la tabla 'TblHallazgosAuditoria' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idAmenazaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEscenario() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idEscenarioColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEscenario' de la tabla 'TblHallazgosAuditoria' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idEscenarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEstudio() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idEstudioColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEstudio' de la tabla 'TblHallazgosAuditoria' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idEstudioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcionHallazgo() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.descripcionHallazgoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionHallazgo' de la tabla 'TblHallazgosAuditoria' e"& _ 
                            "s DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.descripcionHallazgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property causas() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.causasColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'causas' de la tabla 'TblHallazgosAuditoria' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.causasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idImpacto() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idImpactoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idImpacto' de la tabla 'TblHallazgosAuditoria' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idImpactoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescripcionImpacto() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.DescripcionImpactoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DescripcionImpacto' de la tabla 'TblHallazgosAuditoria' es "& _ 
                            "DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.DescripcionImpactoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEstandarComparacion() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idEstandarComparacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEstandarComparacion' de la tabla 'TblHallazgosAuditoria'"& _ 
                            " es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idEstandarComparacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcionEstandarComparacion() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.descripcionEstandarComparacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionEstandarComparacion' de la tabla 'TblHallazgosAu"& _ 
                            "ditoria' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.descripcionEstandarComparacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idAuditor() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idAuditorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idAuditor' de la tabla 'TblHallazgosAuditoria' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idAuditorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fechaElaboracion() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.fechaElaboracionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fechaElaboracion' de la tabla 'TblHallazgosAuditoria' es DB"& _ 
                            "Null.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.fechaElaboracionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idSupervisor() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idSupervisorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idSupervisor' de la tabla 'TblHallazgosAuditoria' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idSupervisorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fechaRevision() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.fechaRevisionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fechaRevision' de la tabla 'TblHallazgosAuditoria' es DBNu"& _ 
                            "ll.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.fechaRevisionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Estado() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.EstadoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Estado' de la tabla 'TblHallazgosAuditoria' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.EstadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TipoHallazgo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.TipoHallazgoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TipoHallazgo' de la tabla 'TblHallazgosAuditoria' es DBNul"& _ 
                            "l.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.TipoHallazgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TipoInforme() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.TipoInformeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TipoInforme' de la tabla 'TblHallazgosAuditoria' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.TipoInformeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idMenu() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idMenuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idMenu' de la tabla 'TblHallazgosAuditoria' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idMenuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idRecomendacion() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idRecomendacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idRecomendacion' de la tabla 'TblHallazgosAuditoria' es DB"& _ 
                            "Null.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idRecomendacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcion() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.descripcionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcion' de la tabla 'TblHallazgosAuditoria' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.descripcionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property detalle() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.detalleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'detalle' de la tabla 'TblHallazgosAuditoria' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.detalleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idPrioridad() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHallazgosAuditoria.idPrioridadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idPrioridad' de la tabla 'TblHallazgosAuditoria' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableTblHallazgosAuditoria.idPrioridadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidHallazgoNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idHallazgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidHallazgoNull()
            Me(Me.tableTblHallazgosAuditoria.idHallazgoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidAmenazaNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idAmenazaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidAmenazaNull()
            Me(Me.tableTblHallazgosAuditoria.idAmenazaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEscenarioNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idEscenarioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEscenarioNull()
            Me(Me.tableTblHallazgosAuditoria.idEscenarioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEstudioNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idEstudioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEstudioNull()
            Me(Me.tableTblHallazgosAuditoria.idEstudioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionHallazgoNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.descripcionHallazgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionHallazgoNull()
            Me(Me.tableTblHallazgosAuditoria.descripcionHallazgoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscausasNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.causasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcausasNull()
            Me(Me.tableTblHallazgosAuditoria.causasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidImpactoNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idImpactoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidImpactoNull()
            Me(Me.tableTblHallazgosAuditoria.idImpactoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescripcionImpactoNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.DescripcionImpactoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescripcionImpactoNull()
            Me(Me.tableTblHallazgosAuditoria.DescripcionImpactoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEstandarComparacionNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idEstandarComparacionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEstandarComparacionNull()
            Me(Me.tableTblHallazgosAuditoria.idEstandarComparacionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionEstandarComparacionNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.descripcionEstandarComparacionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionEstandarComparacionNull()
            Me(Me.tableTblHallazgosAuditoria.descripcionEstandarComparacionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidAuditorNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idAuditorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidAuditorNull()
            Me(Me.tableTblHallazgosAuditoria.idAuditorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfechaElaboracionNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.fechaElaboracionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfechaElaboracionNull()
            Me(Me.tableTblHallazgosAuditoria.fechaElaboracionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidSupervisorNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idSupervisorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidSupervisorNull()
            Me(Me.tableTblHallazgosAuditoria.idSupervisorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfechaRevisionNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.fechaRevisionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfechaRevisionNull()
            Me(Me.tableTblHallazgosAuditoria.fechaRevisionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEstadoNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.EstadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEstadoNull()
            Me(Me.tableTblHallazgosAuditoria.EstadoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipoHallazgoNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.TipoHallazgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipoHallazgoNull()
            Me(Me.tableTblHallazgosAuditoria.TipoHallazgoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipoInformeNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.TipoInformeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipoInformeNull()
            Me(Me.tableTblHallazgosAuditoria.TipoInformeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidMenuNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idMenuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidMenuNull()
            Me(Me.tableTblHallazgosAuditoria.idMenuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidRecomendacionNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idRecomendacionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidRecomendacionNull()
            Me(Me.tableTblHallazgosAuditoria.idRecomendacionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.descripcionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionNull()
            Me(Me.tableTblHallazgosAuditoria.descripcionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdetalleNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.detalleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdetalleNull()
            Me(Me.tableTblHallazgosAuditoria.detalleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidPrioridadNull() As Boolean
            Return Me.IsNull(Me.tableTblHallazgosAuditoria.idPrioridadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidPrioridadNull()
            Me(Me.tableTblHallazgosAuditoria.idPrioridadColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblHallazgosAuditoriaRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TblHallazgosAuditoriaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblHallazgosAuditoriaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblHallazgosAuditoriaRow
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
    
    Public Delegate Sub TblHallazgosAuditoriaRowChangeEventHandler(ByVal sender As Object, ByVal e As TblHallazgosAuditoriaRowChangeEvent)
End Class
