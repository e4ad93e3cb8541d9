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
 Global.System.Xml.Serialization.XmlRootAttribute("DsHistoricoExpoARiesgos"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DsHistoricoExpoARiesgos
    Inherits Global.System.Data.DataSet
    
    Private tableTblHistoricoExpoARiesgos As TblHistoricoExpoARiesgosDataTable
    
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
            If (Not (ds.Tables("TblHistoricoExpoARiesgos")) Is Nothing) Then
                MyBase.Tables.Add(New TblHistoricoExpoARiesgosDataTable(ds.Tables("TblHistoricoExpoARiesgos")))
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
    Public ReadOnly Property TblHistoricoExpoARiesgos() As TblHistoricoExpoARiesgosDataTable
        Get
            Return Me.tableTblHistoricoExpoARiesgos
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
        Dim cln As DsHistoricoExpoARiesgos = CType(MyBase.Clone,DsHistoricoExpoARiesgos)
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
            If (Not (ds.Tables("TblHistoricoExpoARiesgos")) Is Nothing) Then
                MyBase.Tables.Add(New TblHistoricoExpoARiesgosDataTable(ds.Tables("TblHistoricoExpoARiesgos")))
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
        Me.tableTblHistoricoExpoARiesgos = CType(MyBase.Tables("TblHistoricoExpoARiesgos"),TblHistoricoExpoARiesgosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblHistoricoExpoARiesgos) Is Nothing) Then
                Me.tableTblHistoricoExpoARiesgos.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsHistoricoExpoARiesgos"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsHistoricoExpoARiesgos.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblHistoricoExpoARiesgos = New TblHistoricoExpoARiesgosDataTable()
        MyBase.Tables.Add(Me.tableTblHistoricoExpoARiesgos)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblHistoricoExpoARiesgos() As Boolean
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
        Dim ds As DsHistoricoExpoARiesgos = New DsHistoricoExpoARiesgos()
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
    
    Public Delegate Sub TblHistoricoExpoARiesgosRowChangeEventHandler(ByVal sender As Object, ByVal e As TblHistoricoExpoARiesgosRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TblHistoricoExpoARiesgosDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidHistoricoExpoRiesgo As Global.System.Data.DataColumn
        
        Private columnidPlanAnualAuditoria As Global.System.Data.DataColumn
        
        Private columnidEmpresaAuditada As Global.System.Data.DataColumn
        
        Private columnpuntajeMaximoPosible As Global.System.Data.DataColumn
        
        Private columnpuntajeObtenido As Global.System.Data.DataColumn
        
        Private columnporcentajeObtenido As Global.System.Data.DataColumn
        
        Private columnranking As Global.System.Data.DataColumn
        
        Private columnnombreEmpresa As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblHistoricoExpoARiesgos"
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
        Public ReadOnly Property idHistoricoExpoRiesgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidHistoricoExpoRiesgo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idPlanAnualAuditoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidPlanAnualAuditoria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaAuditadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresaAuditada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property puntajeMaximoPosibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpuntajeMaximoPosible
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
        Public ReadOnly Property nombreEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreEmpresa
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblHistoricoExpoARiesgosRow
            Get
                Return CType(Me.Rows(index),TblHistoricoExpoARiesgosRow)
            End Get
        End Property
        
        Public Event TblHistoricoExpoARiesgosRowChanging As TblHistoricoExpoARiesgosRowChangeEventHandler
        
        Public Event TblHistoricoExpoARiesgosRowChanged As TblHistoricoExpoARiesgosRowChangeEventHandler
        
        Public Event TblHistoricoExpoARiesgosRowDeleting As TblHistoricoExpoARiesgosRowChangeEventHandler
        
        Public Event TblHistoricoExpoARiesgosRowDeleted As TblHistoricoExpoARiesgosRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblHistoricoExpoARiesgosRow(ByVal row As TblHistoricoExpoARiesgosRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblHistoricoExpoARiesgosRow(ByVal idHistoricoExpoRiesgo As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal idEmpresaAuditada As Integer, ByVal puntajeMaximoPosible As Decimal, ByVal puntajeObtenido As Decimal, ByVal porcentajeObtenido As Decimal, ByVal ranking As Integer, ByVal nombreEmpresa As String) As TblHistoricoExpoARiesgosRow
            Dim rowTblHistoricoExpoARiesgosRow As TblHistoricoExpoARiesgosRow = CType(Me.NewRow,TblHistoricoExpoARiesgosRow)
            Dim columnValuesArray() As Object = New Object() {idHistoricoExpoRiesgo, idPlanAnualAuditoria, idEmpresaAuditada, puntajeMaximoPosible, puntajeObtenido, porcentajeObtenido, ranking, nombreEmpresa}
            rowTblHistoricoExpoARiesgosRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblHistoricoExpoARiesgosRow)
            Return rowTblHistoricoExpoARiesgosRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblHistoricoExpoARiesgosDataTable = CType(MyBase.Clone,TblHistoricoExpoARiesgosDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblHistoricoExpoARiesgosDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidHistoricoExpoRiesgo = MyBase.Columns("idHistoricoExpoRiesgo")
            Me.columnidPlanAnualAuditoria = MyBase.Columns("idPlanAnualAuditoria")
            Me.columnidEmpresaAuditada = MyBase.Columns("idEmpresaAuditada")
            Me.columnpuntajeMaximoPosible = MyBase.Columns("puntajeMaximoPosible")
            Me.columnpuntajeObtenido = MyBase.Columns("puntajeObtenido")
            Me.columnporcentajeObtenido = MyBase.Columns("porcentajeObtenido")
            Me.columnranking = MyBase.Columns("ranking")
            Me.columnnombreEmpresa = MyBase.Columns("nombreEmpresa")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidHistoricoExpoRiesgo = New Global.System.Data.DataColumn("idHistoricoExpoRiesgo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidHistoricoExpoRiesgo)
            Me.columnidPlanAnualAuditoria = New Global.System.Data.DataColumn("idPlanAnualAuditoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidPlanAnualAuditoria)
            Me.columnidEmpresaAuditada = New Global.System.Data.DataColumn("idEmpresaAuditada", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresaAuditada)
            Me.columnpuntajeMaximoPosible = New Global.System.Data.DataColumn("puntajeMaximoPosible", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpuntajeMaximoPosible)
            Me.columnpuntajeObtenido = New Global.System.Data.DataColumn("puntajeObtenido", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpuntajeObtenido)
            Me.columnporcentajeObtenido = New Global.System.Data.DataColumn("porcentajeObtenido", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporcentajeObtenido)
            Me.columnranking = New Global.System.Data.DataColumn("ranking", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnranking)
            Me.columnnombreEmpresa = New Global.System.Data.DataColumn("nombreEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreEmpresa)
            Me.columnnombreEmpresa.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblHistoricoExpoARiesgosRow() As TblHistoricoExpoARiesgosRow
            Return CType(Me.NewRow,TblHistoricoExpoARiesgosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblHistoricoExpoARiesgosRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblHistoricoExpoARiesgosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblHistoricoExpoARiesgosRowChangedEvent) Is Nothing) Then
                RaiseEvent TblHistoricoExpoARiesgosRowChanged(Me, New TblHistoricoExpoARiesgosRowChangeEvent(CType(e.Row,TblHistoricoExpoARiesgosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblHistoricoExpoARiesgosRowChangingEvent) Is Nothing) Then
                RaiseEvent TblHistoricoExpoARiesgosRowChanging(Me, New TblHistoricoExpoARiesgosRowChangeEvent(CType(e.Row,TblHistoricoExpoARiesgosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblHistoricoExpoARiesgosRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblHistoricoExpoARiesgosRowDeleted(Me, New TblHistoricoExpoARiesgosRowChangeEvent(CType(e.Row,TblHistoricoExpoARiesgosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblHistoricoExpoARiesgosRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblHistoricoExpoARiesgosRowDeleting(Me, New TblHistoricoExpoARiesgosRowChangeEvent(CType(e.Row,TblHistoricoExpoARiesgosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblHistoricoExpoARiesgosRow(ByVal row As TblHistoricoExpoARiesgosRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsHistoricoExpoARiesgos = New DsHistoricoExpoARiesgos()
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
            attribute2.FixedValue = "TblHistoricoExpoARiesgosDataTable"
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
    Public Class TblHistoricoExpoARiesgosRow
        Inherits Global.System.Data.DataRow
        
        Private tableTblHistoricoExpoARiesgos As TblHistoricoExpoARiesgosDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblHistoricoExpoARiesgos = CType(Me.Table,TblHistoricoExpoARiesgosDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idHistoricoExpoRiesgo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgos.idHistoricoExpoRiesgoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idHistoricoExpoRiesgo' de la tabla 'TblHistoricoExpoARiesgos' es"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgos.idHistoricoExpoRiesgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idPlanAnualAuditoria() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgos.idPlanAnualAuditoriaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idPlanAnualAuditoria' de la tabla 'TblHistoricoExpoARiesgos'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgos.idPlanAnualAuditoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresaAuditada() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgos.idEmpresaAuditadaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaAuditada' de la tabla 'TblHistoricoExpoARiesgos' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgos.idEmpresaAuditadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property puntajeMaximoPosible() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgos.puntajeMaximoPosibleColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeMaximoPosible' de la tabla 'TblHistoricoExpoARiesgos'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgos.puntajeMaximoPosibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property puntajeObtenido() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgos.puntajeObtenidoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeObtenido' de la tabla 'TblHistoricoExpoARiesgos' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgos.puntajeObtenidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property porcentajeObtenido() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgos.porcentajeObtenidoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'porcentajeObtenido' de la tabla 'TblHistoricoExpoARiesgos' "& _ 
                            "es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgos.porcentajeObtenidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ranking() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgos.rankingColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ranking' de la tabla 'TblHistoricoExpoARiesgos' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgos.rankingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgos.nombreEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreEmpresa' de la tabla 'TblHistoricoExpoARiesgos' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgos.nombreEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidHistoricoExpoRiesgoNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgos.idHistoricoExpoRiesgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidHistoricoExpoRiesgoNull()
            Me(Me.tableTblHistoricoExpoARiesgos.idHistoricoExpoRiesgoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidPlanAnualAuditoriaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgos.idPlanAnualAuditoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidPlanAnualAuditoriaNull()
            Me(Me.tableTblHistoricoExpoARiesgos.idPlanAnualAuditoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaAuditadaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgos.idEmpresaAuditadaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaAuditadaNull()
            Me(Me.tableTblHistoricoExpoARiesgos.idEmpresaAuditadaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspuntajeMaximoPosibleNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgos.puntajeMaximoPosibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpuntajeMaximoPosibleNull()
            Me(Me.tableTblHistoricoExpoARiesgos.puntajeMaximoPosibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspuntajeObtenidoNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgos.puntajeObtenidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpuntajeObtenidoNull()
            Me(Me.tableTblHistoricoExpoARiesgos.puntajeObtenidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsporcentajeObtenidoNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgos.porcentajeObtenidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetporcentajeObtenidoNull()
            Me(Me.tableTblHistoricoExpoARiesgos.porcentajeObtenidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrankingNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgos.rankingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrankingNull()
            Me(Me.tableTblHistoricoExpoARiesgos.rankingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgos.nombreEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreEmpresaNull()
            Me(Me.tableTblHistoricoExpoARiesgos.nombreEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblHistoricoExpoARiesgosRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TblHistoricoExpoARiesgosRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblHistoricoExpoARiesgosRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblHistoricoExpoARiesgosRow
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
