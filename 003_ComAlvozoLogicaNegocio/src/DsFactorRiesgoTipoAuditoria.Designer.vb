<System.Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("DsFactorRiesgoTipoAuditoria"),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DsFactorRiesgoTipoAuditoria
    Inherits System.Data.DataSet
    
    Private tableTblFactorRiesgoTipoAuditoria As TblFactorRiesgoTipoAuditoriaDataTable
    
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TblFactorRiesgoTipoAuditoria")) Is Nothing) Then
                MyBase.Tables.Add(New TblFactorRiesgoTipoAuditoriaDataTable(ds.Tables("TblFactorRiesgoTipoAuditoria")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TblFactorRiesgoTipoAuditoria() As TblFactorRiesgoTipoAuditoriaDataTable
        Get
            Return Me.tableTblFactorRiesgoTipoAuditoria
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As DsFactorRiesgoTipoAuditoria = CType(MyBase.Clone,DsFactorRiesgoTipoAuditoria)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TblFactorRiesgoTipoAuditoria")) Is Nothing) Then
                MyBase.Tables.Add(New TblFactorRiesgoTipoAuditoriaDataTable(ds.Tables("TblFactorRiesgoTipoAuditoria")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTblFactorRiesgoTipoAuditoria = CType(MyBase.Tables("TblFactorRiesgoTipoAuditoria"),TblFactorRiesgoTipoAuditoriaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblFactorRiesgoTipoAuditoria) Is Nothing) Then
                Me.tableTblFactorRiesgoTipoAuditoria.InitVars
            End If
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsFactorRiesgoTipoAuditoria"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsFactorRiesgoTipoAuditoria.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblFactorRiesgoTipoAuditoria = New TblFactorRiesgoTipoAuditoriaDataTable()
        MyBase.Tables.Add(Me.tableTblFactorRiesgoTipoAuditoria)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblFactorRiesgoTipoAuditoria() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DsFactorRiesgoTipoAuditoria = New DsFactorRiesgoTipoAuditoria()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try 
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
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
    
    Public Delegate Sub TblFactorRiesgoTipoAuditoriaRowChangeEventHandler(ByVal sender As Object, ByVal e As TblFactorRiesgoTipoAuditoriaRowChangeEvent)
    
    <System.Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TblFactorRiesgoTipoAuditoriaDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        Private columnidFactorRiesgo As System.Data.DataColumn
        
        Private columnidTipoAuditoria As System.Data.DataColumn
        
        Private columnSeleccion As System.Data.DataColumn
        
        Private columnidEmpresa As System.Data.DataColumn
        
        Private columndescripcionFactor As System.Data.DataColumn
        
        Private columnrespondido As System.Data.DataColumn
        
        Private columnAnnoFiscal As System.Data.DataColumn
        
        Private columnponderacionFactor As System.Data.DataColumn
        
        Private columnseleccionado As System.Data.DataColumn
        
        Private columnfactorSeleccionado As System.Data.DataColumn
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblFactorRiesgoTipoAuditoria"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As System.Data.DataTable)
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
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idFactorRiesgoColumn() As System.Data.DataColumn
            Get
                Return Me.columnidFactorRiesgo
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTipoAuditoriaColumn() As System.Data.DataColumn
            Get
                Return Me.columnidTipoAuditoria
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeleccionColumn() As System.Data.DataColumn
            Get
                Return Me.columnSeleccion
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaColumn() As System.Data.DataColumn
            Get
                Return Me.columnidEmpresa
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descripcionFactorColumn() As System.Data.DataColumn
            Get
                Return Me.columndescripcionFactor
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property respondidoColumn() As System.Data.DataColumn
            Get
                Return Me.columnrespondido
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AnnoFiscalColumn() As System.Data.DataColumn
            Get
                Return Me.columnAnnoFiscal
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ponderacionFactorColumn() As System.Data.DataColumn
            Get
                Return Me.columnponderacionFactor
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property seleccionadoColumn() As System.Data.DataColumn
            Get
                Return Me.columnseleccionado
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property factorSeleccionadoColumn() As System.Data.DataColumn
            Get
                Return Me.columnfactorSeleccionado
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblFactorRiesgoTipoAuditoriaRow
            Get
                Return CType(Me.Rows(index),TblFactorRiesgoTipoAuditoriaRow)
            End Get
        End Property
        
        Public Event TblFactorRiesgoTipoAuditoriaRowChanging As TblFactorRiesgoTipoAuditoriaRowChangeEventHandler
        
        Public Event TblFactorRiesgoTipoAuditoriaRowChanged As TblFactorRiesgoTipoAuditoriaRowChangeEventHandler
        
        Public Event TblFactorRiesgoTipoAuditoriaRowDeleting As TblFactorRiesgoTipoAuditoriaRowChangeEventHandler
        
        Public Event TblFactorRiesgoTipoAuditoriaRowDeleted As TblFactorRiesgoTipoAuditoriaRowChangeEventHandler
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblFactorRiesgoTipoAuditoriaRow(ByVal row As TblFactorRiesgoTipoAuditoriaRow)
            Me.Rows.Add(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblFactorRiesgoTipoAuditoriaRow(ByVal idFactorRiesgo As Integer, ByVal idTipoAuditoria As Integer, ByVal Seleccion As String, ByVal idEmpresa As Integer, ByVal descripcionFactor As String, ByVal respondido As Boolean, ByVal AnnoFiscal As Integer, ByVal ponderacionFactor As Integer, ByVal seleccionado As Boolean, ByVal factorSeleccionado As Integer) As TblFactorRiesgoTipoAuditoriaRow
            Dim rowTblFactorRiesgoTipoAuditoriaRow As TblFactorRiesgoTipoAuditoriaRow = CType(Me.NewRow,TblFactorRiesgoTipoAuditoriaRow)
            Dim columnValuesArray() As Object = New Object() {idFactorRiesgo, idTipoAuditoria, Seleccion, idEmpresa, descripcionFactor, respondido, AnnoFiscal, ponderacionFactor, seleccionado, factorSeleccionado}
            rowTblFactorRiesgoTipoAuditoriaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblFactorRiesgoTipoAuditoriaRow)
            Return rowTblFactorRiesgoTipoAuditoriaRow
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As TblFactorRiesgoTipoAuditoriaDataTable = CType(MyBase.Clone,TblFactorRiesgoTipoAuditoriaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New TblFactorRiesgoTipoAuditoriaDataTable()
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidFactorRiesgo = MyBase.Columns("idFactorRiesgo")
            Me.columnidTipoAuditoria = MyBase.Columns("idTipoAuditoria")
            Me.columnSeleccion = MyBase.Columns("Seleccion")
            Me.columnidEmpresa = MyBase.Columns("idEmpresa")
            Me.columndescripcionFactor = MyBase.Columns("descripcionFactor")
            Me.columnrespondido = MyBase.Columns("respondido")
            Me.columnAnnoFiscal = MyBase.Columns("AnnoFiscal")
            Me.columnponderacionFactor = MyBase.Columns("ponderacionFactor")
            Me.columnseleccionado = MyBase.Columns("seleccionado")
            Me.columnfactorSeleccionado = MyBase.Columns("factorSeleccionado")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidFactorRiesgo = New System.Data.DataColumn("idFactorRiesgo", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidFactorRiesgo)
            Me.columnidTipoAuditoria = New System.Data.DataColumn("idTipoAuditoria", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoAuditoria)
            Me.columnSeleccion = New System.Data.DataColumn("Seleccion", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeleccion)
            Me.columnidEmpresa = New System.Data.DataColumn("idEmpresa", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresa)
            Me.columndescripcionFactor = New System.Data.DataColumn("descripcionFactor", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionFactor)
            Me.columnrespondido = New System.Data.DataColumn("respondido", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrespondido)
            Me.columnAnnoFiscal = New System.Data.DataColumn("AnnoFiscal", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnnoFiscal)
            Me.columnponderacionFactor = New System.Data.DataColumn("ponderacionFactor", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnponderacionFactor)
            Me.columnseleccionado = New System.Data.DataColumn("seleccionado", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnseleccionado)
            Me.columnfactorSeleccionado = New System.Data.DataColumn("factorSeleccionado", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfactorSeleccionado)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblFactorRiesgoTipoAuditoriaRow() As TblFactorRiesgoTipoAuditoriaRow
            Return CType(Me.NewRow,TblFactorRiesgoTipoAuditoriaRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New TblFactorRiesgoTipoAuditoriaRow(builder)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(TblFactorRiesgoTipoAuditoriaRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TblFactorRiesgoTipoAuditoriaRowChanged(Me, New TblFactorRiesgoTipoAuditoriaRowChangeEvent(CType(e.Row,TblFactorRiesgoTipoAuditoriaRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TblFactorRiesgoTipoAuditoriaRowChanging(Me, New TblFactorRiesgoTipoAuditoriaRowChangeEvent(CType(e.Row,TblFactorRiesgoTipoAuditoriaRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TblFactorRiesgoTipoAuditoriaRowDeleted(Me, New TblFactorRiesgoTipoAuditoriaRowChangeEvent(CType(e.Row,TblFactorRiesgoTipoAuditoriaRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TblFactorRiesgoTipoAuditoriaRowDeleting(Me, New TblFactorRiesgoTipoAuditoriaRowChangeEvent(CType(e.Row,TblFactorRiesgoTipoAuditoriaRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblFactorRiesgoTipoAuditoriaRow(ByVal row As TblFactorRiesgoTipoAuditoriaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsFactorRiesgoTipoAuditoria = New DsFactorRiesgoTipoAuditoria()
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TblFactorRiesgoTipoAuditoriaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try 
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TblFactorRiesgoTipoAuditoriaRow
        Inherits System.Data.DataRow
        
        Private tableTblFactorRiesgoTipoAuditoria As TblFactorRiesgoTipoAuditoriaDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblFactorRiesgoTipoAuditoria = CType(Me.Table,TblFactorRiesgoTipoAuditoriaDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idFactorRiesgo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.idFactorRiesgoColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'idFactorRiesgo' de la tabla 'TblFactorRiesgoTipoAuditoria' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.idFactorRiesgoColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoAuditoria() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.idTipoAuditoriaColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'idTipoAuditoria' de la tabla 'TblFactorRiesgoTipoAuditoria"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.idTipoAuditoriaColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Seleccion() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.SeleccionColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'Seleccion' de la tabla 'TblFactorRiesgoTipoAuditoria' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.SeleccionColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresa() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.idEmpresaColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'idEmpresa' de la tabla 'TblFactorRiesgoTipoAuditoria' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.idEmpresaColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcionFactor() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.descripcionFactorColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'descripcionFactor' de la tabla 'TblFactorRiesgoTipoAuditori"& _ 
                            "a' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.descripcionFactorColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property respondido() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.respondidoColumn),Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'respondido' de la tabla 'TblFactorRiesgoTipoAuditoria' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.respondidoColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AnnoFiscal() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.AnnoFiscalColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'AnnoFiscal' de la tabla 'TblFactorRiesgoTipoAuditoria' es D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.AnnoFiscalColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ponderacionFactor() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.ponderacionFactorColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'ponderacionFactor' de la tabla 'TblFactorRiesgoTipoAuditori"& _ 
                            "a' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.ponderacionFactorColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property seleccionado() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.seleccionadoColumn),Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'seleccionado' de la tabla 'TblFactorRiesgoTipoAuditoria' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.seleccionadoColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property factorSeleccionado() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoTipoAuditoria.factorSeleccionadoColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("El valor de la columna 'factorSeleccionado' de la tabla 'TblFactorRiesgoTipoAuditor"& _ 
                            "ia' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoTipoAuditoria.factorSeleccionadoColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidFactorRiesgoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.idFactorRiesgoColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidFactorRiesgoNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.idFactorRiesgoColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidTipoAuditoriaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.idTipoAuditoriaColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidTipoAuditoriaNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.idTipoAuditoriaColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeleccionNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.SeleccionColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeleccionNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.SeleccionColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.idEmpresaColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.idEmpresaColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.descripcionFactorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionFactorNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.descripcionFactorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrespondidoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.respondidoColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrespondidoNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.respondidoColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAnnoFiscalNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.AnnoFiscalColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAnnoFiscalNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.AnnoFiscalColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsponderacionFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.ponderacionFactorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetponderacionFactorNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.ponderacionFactorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsseleccionadoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.seleccionadoColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetseleccionadoNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.seleccionadoColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfactorSeleccionadoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoTipoAuditoria.factorSeleccionadoColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfactorSeleccionadoNull()
            Me(Me.tableTblFactorRiesgoTipoAuditoria.factorSeleccionadoColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblFactorRiesgoTipoAuditoriaRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As TblFactorRiesgoTipoAuditoriaRow
        
        Private eventAction As System.Data.DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblFactorRiesgoTipoAuditoriaRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblFactorRiesgoTipoAuditoriaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
