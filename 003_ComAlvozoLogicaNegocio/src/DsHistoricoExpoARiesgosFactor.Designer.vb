'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DsHistoricoExpoARiesgosFactor"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DsHistoricoExpoARiesgosFactor
    Inherits Global.System.Data.DataSet
    
    Private tableTblHistoricoExpoARiesgosFactor As TblHistoricoExpoARiesgosFactorDataTable
    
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TblHistoricoExpoARiesgosFactor")) Is Nothing) Then
                MyBase.Tables.Add(New TblHistoricoExpoARiesgosFactorDataTable(ds.Tables("TblHistoricoExpoARiesgosFactor")))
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
    Public ReadOnly Property TblHistoricoExpoARiesgosFactor() As TblHistoricoExpoARiesgosFactorDataTable
        Get
            Return Me.tableTblHistoricoExpoARiesgosFactor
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
        Dim cln As DsHistoricoExpoARiesgosFactor = CType(MyBase.Clone,DsHistoricoExpoARiesgosFactor)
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("TblHistoricoExpoARiesgosFactor")) Is Nothing) Then
                MyBase.Tables.Add(New TblHistoricoExpoARiesgosFactorDataTable(ds.Tables("TblHistoricoExpoARiesgosFactor")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
        Me.tableTblHistoricoExpoARiesgosFactor = CType(MyBase.Tables("TblHistoricoExpoARiesgosFactor"),TblHistoricoExpoARiesgosFactorDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblHistoricoExpoARiesgosFactor) Is Nothing) Then
                Me.tableTblHistoricoExpoARiesgosFactor.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsHistoricoExpoARiesgosFactor"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsHistoricoExpoARiesgosFactor.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblHistoricoExpoARiesgosFactor = New TblHistoricoExpoARiesgosFactorDataTable
        MyBase.Tables.Add(Me.tableTblHistoricoExpoARiesgosFactor)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblHistoricoExpoARiesgosFactor() As Boolean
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
        Dim ds As DsHistoricoExpoARiesgosFactor = New DsHistoricoExpoARiesgosFactor
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub TblHistoricoExpoARiesgosFactorRowChangeEventHandler(ByVal sender As Object, ByVal e As TblHistoricoExpoARiesgosFactorRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TblHistoricoExpoARiesgosFactorDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidHistoricoExpoRiesgoFactor As Global.System.Data.DataColumn
        
        Private columnidPlanAnualAuditoria As Global.System.Data.DataColumn
        
        Private columnidEmpresaAuditada As Global.System.Data.DataColumn
        
        Private columnidFactorRiesgo As Global.System.Data.DataColumn
        
        Private columnimpactoExpoRiesgo As Global.System.Data.DataColumn
        
        Private columnporcentajeObtenido As Global.System.Data.DataColumn
        
        Private columnranking As Global.System.Data.DataColumn
        
        Private columndescripcionFactor As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblHistoricoExpoARiesgosFactor"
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
        Public ReadOnly Property idHistoricoExpoRiesgoFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidHistoricoExpoRiesgoFactor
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
        Public ReadOnly Property idFactorRiesgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidFactorRiesgo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property impactoExpoRiesgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpactoExpoRiesgo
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
        Public ReadOnly Property descripcionFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionFactor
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblHistoricoExpoARiesgosFactorRow
            Get
                Return CType(Me.Rows(index),TblHistoricoExpoARiesgosFactorRow)
            End Get
        End Property
        
        Public Event TblHistoricoExpoARiesgosFactorRowChanging As TblHistoricoExpoARiesgosFactorRowChangeEventHandler
        
        Public Event TblHistoricoExpoARiesgosFactorRowChanged As TblHistoricoExpoARiesgosFactorRowChangeEventHandler
        
        Public Event TblHistoricoExpoARiesgosFactorRowDeleting As TblHistoricoExpoARiesgosFactorRowChangeEventHandler
        
        Public Event TblHistoricoExpoARiesgosFactorRowDeleted As TblHistoricoExpoARiesgosFactorRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblHistoricoExpoARiesgosFactorRow(ByVal row As TblHistoricoExpoARiesgosFactorRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblHistoricoExpoARiesgosFactorRow(ByVal idHistoricoExpoRiesgoFactor As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal idEmpresaAuditada As Integer, ByVal idFactorRiesgo As Integer, ByVal impactoExpoRiesgo As Decimal, ByVal porcentajeObtenido As Decimal, ByVal ranking As Integer, ByVal descripcionFactor As String) As TblHistoricoExpoARiesgosFactorRow
            Dim rowTblHistoricoExpoARiesgosFactorRow As TblHistoricoExpoARiesgosFactorRow = CType(Me.NewRow,TblHistoricoExpoARiesgosFactorRow)
            Dim columnValuesArray() As Object = New Object() {idHistoricoExpoRiesgoFactor, idPlanAnualAuditoria, idEmpresaAuditada, idFactorRiesgo, impactoExpoRiesgo, porcentajeObtenido, ranking, descripcionFactor}
            rowTblHistoricoExpoARiesgosFactorRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblHistoricoExpoARiesgosFactorRow)
            Return rowTblHistoricoExpoARiesgosFactorRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblHistoricoExpoARiesgosFactorDataTable = CType(MyBase.Clone,TblHistoricoExpoARiesgosFactorDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblHistoricoExpoARiesgosFactorDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidHistoricoExpoRiesgoFactor = MyBase.Columns("idHistoricoExpoRiesgoFactor")
            Me.columnidPlanAnualAuditoria = MyBase.Columns("idPlanAnualAuditoria")
            Me.columnidEmpresaAuditada = MyBase.Columns("idEmpresaAuditada")
            Me.columnidFactorRiesgo = MyBase.Columns("idFactorRiesgo")
            Me.columnimpactoExpoRiesgo = MyBase.Columns("impactoExpoRiesgo")
            Me.columnporcentajeObtenido = MyBase.Columns("porcentajeObtenido")
            Me.columnranking = MyBase.Columns("ranking")
            Me.columndescripcionFactor = MyBase.Columns("descripcionFactor")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidHistoricoExpoRiesgoFactor = New Global.System.Data.DataColumn("idHistoricoExpoRiesgoFactor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidHistoricoExpoRiesgoFactor)
            Me.columnidPlanAnualAuditoria = New Global.System.Data.DataColumn("idPlanAnualAuditoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidPlanAnualAuditoria)
            Me.columnidEmpresaAuditada = New Global.System.Data.DataColumn("idEmpresaAuditada", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresaAuditada)
            Me.columnidFactorRiesgo = New Global.System.Data.DataColumn("idFactorRiesgo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidFactorRiesgo)
            Me.columnimpactoExpoRiesgo = New Global.System.Data.DataColumn("impactoExpoRiesgo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpactoExpoRiesgo)
            Me.columnporcentajeObtenido = New Global.System.Data.DataColumn("porcentajeObtenido", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporcentajeObtenido)
            Me.columnranking = New Global.System.Data.DataColumn("ranking", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnranking)
            Me.columndescripcionFactor = New Global.System.Data.DataColumn("descripcionFactor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionFactor)
            Me.columndescripcionFactor.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblHistoricoExpoARiesgosFactorRow() As TblHistoricoExpoARiesgosFactorRow
            Return CType(Me.NewRow,TblHistoricoExpoARiesgosFactorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblHistoricoExpoARiesgosFactorRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblHistoricoExpoARiesgosFactorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblHistoricoExpoARiesgosFactorRowChangedEvent) Is Nothing) Then
                RaiseEvent TblHistoricoExpoARiesgosFactorRowChanged(Me, New TblHistoricoExpoARiesgosFactorRowChangeEvent(CType(e.Row,TblHistoricoExpoARiesgosFactorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblHistoricoExpoARiesgosFactorRowChangingEvent) Is Nothing) Then
                RaiseEvent TblHistoricoExpoARiesgosFactorRowChanging(Me, New TblHistoricoExpoARiesgosFactorRowChangeEvent(CType(e.Row,TblHistoricoExpoARiesgosFactorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblHistoricoExpoARiesgosFactorRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblHistoricoExpoARiesgosFactorRowDeleted(Me, New TblHistoricoExpoARiesgosFactorRowChangeEvent(CType(e.Row,TblHistoricoExpoARiesgosFactorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblHistoricoExpoARiesgosFactorRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblHistoricoExpoARiesgosFactorRowDeleting(Me, New TblHistoricoExpoARiesgosFactorRowChangeEvent(CType(e.Row,TblHistoricoExpoARiesgosFactorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblHistoricoExpoARiesgosFactorRow(ByVal row As TblHistoricoExpoARiesgosFactorRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DsHistoricoExpoARiesgosFactor = New DsHistoricoExpoARiesgosFactor
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TblHistoricoExpoARiesgosFactorDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class TblHistoricoExpoARiesgosFactorRow
        Inherits Global.System.Data.DataRow
        
        Private tableTblHistoricoExpoARiesgosFactor As TblHistoricoExpoARiesgosFactorDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblHistoricoExpoARiesgosFactor = CType(Me.Table,TblHistoricoExpoARiesgosFactorDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idHistoricoExpoRiesgoFactor() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgosFactor.idHistoricoExpoRiesgoFactorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idHistoricoExpoRiesgoFactor' de la tabla 'TblHistoricoExpoARiesgo"& _ 
                            "sFactor' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgosFactor.idHistoricoExpoRiesgoFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idPlanAnualAuditoria() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgosFactor.idPlanAnualAuditoriaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idPlanAnualAuditoria' de la tabla 'TblHistoricoExpoARiesgosFact"& _ 
                            "or' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgosFactor.idPlanAnualAuditoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresaAuditada() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgosFactor.idEmpresaAuditadaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaAuditada' de la tabla 'TblHistoricoExpoARiesgosFactor"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgosFactor.idEmpresaAuditadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idFactorRiesgo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgosFactor.idFactorRiesgoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idFactorRiesgo' de la tabla 'TblHistoricoExpoARiesgosFactor' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgosFactor.idFactorRiesgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property impactoExpoRiesgo() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgosFactor.impactoExpoRiesgoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'impactoExpoRiesgo' de la tabla 'TblHistoricoExpoARiesgosFacto"& _ 
                            "r' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgosFactor.impactoExpoRiesgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property porcentajeObtenido() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgosFactor.porcentajeObtenidoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'porcentajeObtenido' de la tabla 'TblHistoricoExpoARiesgosFact"& _ 
                            "or' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgosFactor.porcentajeObtenidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ranking() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgosFactor.rankingColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ranking' de la tabla 'TblHistoricoExpoARiesgosFactor' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgosFactor.rankingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcionFactor() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblHistoricoExpoARiesgosFactor.descripcionFactorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionFactor' de la tabla 'TblHistoricoExpoARiesgosFacto"& _ 
                            "r' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblHistoricoExpoARiesgosFactor.descripcionFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidHistoricoExpoRiesgoFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgosFactor.idHistoricoExpoRiesgoFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidHistoricoExpoRiesgoFactorNull()
            Me(Me.tableTblHistoricoExpoARiesgosFactor.idHistoricoExpoRiesgoFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidPlanAnualAuditoriaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgosFactor.idPlanAnualAuditoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidPlanAnualAuditoriaNull()
            Me(Me.tableTblHistoricoExpoARiesgosFactor.idPlanAnualAuditoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaAuditadaNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgosFactor.idEmpresaAuditadaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaAuditadaNull()
            Me(Me.tableTblHistoricoExpoARiesgosFactor.idEmpresaAuditadaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidFactorRiesgoNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgosFactor.idFactorRiesgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidFactorRiesgoNull()
            Me(Me.tableTblHistoricoExpoARiesgosFactor.idFactorRiesgoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsimpactoExpoRiesgoNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgosFactor.impactoExpoRiesgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetimpactoExpoRiesgoNull()
            Me(Me.tableTblHistoricoExpoARiesgosFactor.impactoExpoRiesgoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsporcentajeObtenidoNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgosFactor.porcentajeObtenidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetporcentajeObtenidoNull()
            Me(Me.tableTblHistoricoExpoARiesgosFactor.porcentajeObtenidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrankingNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgosFactor.rankingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrankingNull()
            Me(Me.tableTblHistoricoExpoARiesgosFactor.rankingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblHistoricoExpoARiesgosFactor.descripcionFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionFactorNull()
            Me(Me.tableTblHistoricoExpoARiesgosFactor.descripcionFactorColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblHistoricoExpoARiesgosFactorRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TblHistoricoExpoARiesgosFactorRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblHistoricoExpoARiesgosFactorRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblHistoricoExpoARiesgosFactorRow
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
