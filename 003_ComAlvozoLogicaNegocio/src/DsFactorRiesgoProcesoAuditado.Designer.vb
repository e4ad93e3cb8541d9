'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DsFactorRiesgoProcesoAuditado"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DsFactorRiesgoProcesoAuditado
    Inherits Global.System.Data.DataSet
    
    Private tableTblFactorRiesgoProceso As TblFactorRiesgoProcesoDataTable
    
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
            If (Not (ds.Tables("TblFactorRiesgoProceso")) Is Nothing) Then
                MyBase.Tables.Add(New TblFactorRiesgoProcesoDataTable(ds.Tables("TblFactorRiesgoProceso")))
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
    Public ReadOnly Property TblFactorRiesgoProceso() As TblFactorRiesgoProcesoDataTable
        Get
            Return Me.tableTblFactorRiesgoProceso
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
        Dim cln As DsFactorRiesgoProcesoAuditado = CType(MyBase.Clone,DsFactorRiesgoProcesoAuditado)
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
            If (Not (ds.Tables("TblFactorRiesgoProceso")) Is Nothing) Then
                MyBase.Tables.Add(New TblFactorRiesgoProcesoDataTable(ds.Tables("TblFactorRiesgoProceso")))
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
        Me.tableTblFactorRiesgoProceso = CType(MyBase.Tables("TblFactorRiesgoProceso"),TblFactorRiesgoProcesoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblFactorRiesgoProceso) Is Nothing) Then
                Me.tableTblFactorRiesgoProceso.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsFactorRiesgoProcesoAuditado"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsFactorRiesgoProcesoAuditado.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblFactorRiesgoProceso = New TblFactorRiesgoProcesoDataTable()
        MyBase.Tables.Add(Me.tableTblFactorRiesgoProceso)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblFactorRiesgoProceso() As Boolean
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
        Dim ds As DsFactorRiesgoProcesoAuditado = New DsFactorRiesgoProcesoAuditado()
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
    
    Public Delegate Sub TblFactorRiesgoProcesoRowChangeEventHandler(ByVal sender As Object, ByVal e As TblFactorRiesgoProcesoRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TblFactorRiesgoProcesoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidFactorRiesgoProceso As Global.System.Data.DataColumn
        
        Private columnidFactorRiesgo As Global.System.Data.DataColumn
        
        Private columnidProceso As Global.System.Data.DataColumn
        
        Private columnpuntajeObtenidoFactor As Global.System.Data.DataColumn
        
        Private columnpesoObtenidoFactor As Global.System.Data.DataColumn
        
        Private columnrespondido As Global.System.Data.DataColumn
        
        Private columnidRespuestaFactor As Global.System.Data.DataColumn
        
        Private columnpesoRespuesta As Global.System.Data.DataColumn
        
        Private columndescripcionRespuesta As Global.System.Data.DataColumn
        
        Private columnponderacionFactor As Global.System.Data.DataColumn
        
        Private columnunicaRespuesta As Global.System.Data.DataColumn
        
        Private columnpuntajeMaximo As Global.System.Data.DataColumn
        
        Private columndescripcionFactor As Global.System.Data.DataColumn
        
        Private columnpesofactor As Global.System.Data.DataColumn
        
        Private columnidTipoAuditoria As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblFactorRiesgoProceso"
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
        Public ReadOnly Property idFactorRiesgoProcesoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidFactorRiesgoProceso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idFactorRiesgoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidFactorRiesgo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idProcesoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidProceso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property puntajeObtenidoFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpuntajeObtenidoFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pesoObtenidoFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpesoObtenidoFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property respondidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrespondido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idRespuestaFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidRespuestaFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pesoRespuestaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpesoRespuesta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descripcionRespuestaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionRespuesta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ponderacionFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnponderacionFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property unicaRespuestaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunicaRespuesta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property puntajeMaximoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpuntajeMaximo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descripcionFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pesofactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpesofactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTipoAuditoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTipoAuditoria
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblFactorRiesgoProcesoRow
            Get
                Return CType(Me.Rows(index),TblFactorRiesgoProcesoRow)
            End Get
        End Property
        
        Public Event TblFactorRiesgoProcesoRowChanging As TblFactorRiesgoProcesoRowChangeEventHandler
        
        Public Event TblFactorRiesgoProcesoRowChanged As TblFactorRiesgoProcesoRowChangeEventHandler
        
        Public Event TblFactorRiesgoProcesoRowDeleting As TblFactorRiesgoProcesoRowChangeEventHandler
        
        Public Event TblFactorRiesgoProcesoRowDeleted As TblFactorRiesgoProcesoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblFactorRiesgoProcesoRow(ByVal row As TblFactorRiesgoProcesoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblFactorRiesgoProcesoRow(ByVal idFactorRiesgoProceso As Integer, ByVal idFactorRiesgo As Integer, ByVal idProceso As Integer, ByVal puntajeObtenidoFactor As Decimal, ByVal pesoObtenidoFactor As Decimal, ByVal respondido As Boolean, ByVal idRespuestaFactor As Integer, ByVal pesoRespuesta As Integer, ByVal descripcionRespuesta As String, ByVal ponderacionFactor As Integer, ByVal unicaRespuesta As Boolean, ByVal puntajeMaximo As Integer, ByVal descripcionFactor As String, ByVal pesofactor As Decimal, ByVal idTipoAuditoria As Integer) As TblFactorRiesgoProcesoRow
            Dim rowTblFactorRiesgoProcesoRow As TblFactorRiesgoProcesoRow = CType(Me.NewRow,TblFactorRiesgoProcesoRow)
            Dim columnValuesArray() As Object = New Object() {idFactorRiesgoProceso, idFactorRiesgo, idProceso, puntajeObtenidoFactor, pesoObtenidoFactor, respondido, idRespuestaFactor, pesoRespuesta, descripcionRespuesta, ponderacionFactor, unicaRespuesta, puntajeMaximo, descripcionFactor, pesofactor, idTipoAuditoria}
            rowTblFactorRiesgoProcesoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblFactorRiesgoProcesoRow)
            Return rowTblFactorRiesgoProcesoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblFactorRiesgoProcesoDataTable = CType(MyBase.Clone,TblFactorRiesgoProcesoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblFactorRiesgoProcesoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidFactorRiesgoProceso = MyBase.Columns("idFactorRiesgoProceso")
            Me.columnidFactorRiesgo = MyBase.Columns("idFactorRiesgo")
            Me.columnidProceso = MyBase.Columns("idProceso")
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
            Me.columnpesofactor = MyBase.Columns("pesofactor")
            Me.columnidTipoAuditoria = MyBase.Columns("idTipoAuditoria")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidFactorRiesgoProceso = New Global.System.Data.DataColumn("idFactorRiesgoProceso", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidFactorRiesgoProceso)
            Me.columnidFactorRiesgo = New Global.System.Data.DataColumn("idFactorRiesgo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidFactorRiesgo)
            Me.columnidProceso = New Global.System.Data.DataColumn("idProceso", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidProceso)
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
            Me.columnpesofactor = New Global.System.Data.DataColumn("pesofactor", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpesofactor)
            Me.columnidTipoAuditoria = New Global.System.Data.DataColumn("idTipoAuditoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoAuditoria)
            Me.columnidFactorRiesgoProceso.Caption = "idFactorRiesgoEntidad"
            Me.columnidProceso.Caption = "idEmpresaAuditada"
            Me.columndescripcionRespuesta.DefaultValue = CType("",String)
            Me.columndescripcionFactor.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblFactorRiesgoProcesoRow() As TblFactorRiesgoProcesoRow
            Return CType(Me.NewRow,TblFactorRiesgoProcesoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblFactorRiesgoProcesoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblFactorRiesgoProcesoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblFactorRiesgoProcesoRowChangedEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoProcesoRowChanged(Me, New TblFactorRiesgoProcesoRowChangeEvent(CType(e.Row,TblFactorRiesgoProcesoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblFactorRiesgoProcesoRowChangingEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoProcesoRowChanging(Me, New TblFactorRiesgoProcesoRowChangeEvent(CType(e.Row,TblFactorRiesgoProcesoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblFactorRiesgoProcesoRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoProcesoRowDeleted(Me, New TblFactorRiesgoProcesoRowChangeEvent(CType(e.Row,TblFactorRiesgoProcesoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblFactorRiesgoProcesoRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblFactorRiesgoProcesoRowDeleting(Me, New TblFactorRiesgoProcesoRowChangeEvent(CType(e.Row,TblFactorRiesgoProcesoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblFactorRiesgoProcesoRow(ByVal row As TblFactorRiesgoProcesoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsFactorRiesgoProcesoAuditado = New DsFactorRiesgoProcesoAuditado()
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
            attribute2.FixedValue = "TblFactorRiesgoProcesoDataTable"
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
    Public Class TblFactorRiesgoProcesoRow
        Inherits Global.System.Data.DataRow
        
        Private tableTblFactorRiesgoProceso As TblFactorRiesgoProcesoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblFactorRiesgoProceso = CType(Me.Table,TblFactorRiesgoProcesoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idFactorRiesgoProceso() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.idFactorRiesgoProcesoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idFactorRiesgoProceso' de la tabla 'TblFactorRiesgoProceso'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.idFactorRiesgoProcesoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idFactorRiesgo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.idFactorRiesgoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idFactorRiesgo' de la tabla 'TblFactorRiesgoProceso' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.idFactorRiesgoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idProceso() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.idProcesoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idProceso' de la tabla 'TblFactorRiesgoProceso' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.idProcesoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property puntajeObtenidoFactor() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.puntajeObtenidoFactorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeObtenidoFactor' de la tabla 'TblFactorRiesgoProces"& _ 
                            "o' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.puntajeObtenidoFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pesoObtenidoFactor() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.pesoObtenidoFactorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pesoObtenidoFactor' de la tabla 'TblFactorRiesgoProceso' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.pesoObtenidoFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property respondido() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.respondidoColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'respondido' de la tabla 'TblFactorRiesgoProceso' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.respondidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idRespuestaFactor() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.idRespuestaFactorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idRespuestaFactor' de la tabla 'TblFactorRiesgoProceso' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.idRespuestaFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pesoRespuesta() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.pesoRespuestaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pesoRespuesta' de la tabla 'TblFactorRiesgoProceso' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.pesoRespuestaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcionRespuesta() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.descripcionRespuestaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionRespuesta' de la tabla 'TblFactorRiesgoProceso"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.descripcionRespuestaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ponderacionFactor() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.ponderacionFactorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ponderacionFactor' de la tabla 'TblFactorRiesgoProceso' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.ponderacionFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property unicaRespuesta() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.unicaRespuestaColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'unicaRespuesta' de la tabla 'TblFactorRiesgoProceso' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.unicaRespuestaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property puntajeMaximo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.puntajeMaximoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'puntajeMaximo' de la tabla 'TblFactorRiesgoProceso' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.puntajeMaximoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descripcionFactor() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.descripcionFactorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcionFactor' de la tabla 'TblFactorRiesgoProceso' es"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.descripcionFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pesofactor() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.pesofactorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pesofactor' de la tabla 'TblFactorRiesgoProceso' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.pesofactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoAuditoria() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblFactorRiesgoProceso.idTipoAuditoriaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idTipoAuditoria' de la tabla 'TblFactorRiesgoProceso' es D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblFactorRiesgoProceso.idTipoAuditoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidFactorRiesgoProcesoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.idFactorRiesgoProcesoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidFactorRiesgoProcesoNull()
            Me(Me.tableTblFactorRiesgoProceso.idFactorRiesgoProcesoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidFactorRiesgoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.idFactorRiesgoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidFactorRiesgoNull()
            Me(Me.tableTblFactorRiesgoProceso.idFactorRiesgoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidProcesoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.idProcesoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidProcesoNull()
            Me(Me.tableTblFactorRiesgoProceso.idProcesoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspuntajeObtenidoFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.puntajeObtenidoFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpuntajeObtenidoFactorNull()
            Me(Me.tableTblFactorRiesgoProceso.puntajeObtenidoFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspesoObtenidoFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.pesoObtenidoFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpesoObtenidoFactorNull()
            Me(Me.tableTblFactorRiesgoProceso.pesoObtenidoFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrespondidoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.respondidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrespondidoNull()
            Me(Me.tableTblFactorRiesgoProceso.respondidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidRespuestaFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.idRespuestaFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidRespuestaFactorNull()
            Me(Me.tableTblFactorRiesgoProceso.idRespuestaFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspesoRespuestaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.pesoRespuestaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpesoRespuestaNull()
            Me(Me.tableTblFactorRiesgoProceso.pesoRespuestaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionRespuestaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.descripcionRespuestaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionRespuestaNull()
            Me(Me.tableTblFactorRiesgoProceso.descripcionRespuestaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsponderacionFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.ponderacionFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetponderacionFactorNull()
            Me(Me.tableTblFactorRiesgoProceso.ponderacionFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsunicaRespuestaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.unicaRespuestaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetunicaRespuestaNull()
            Me(Me.tableTblFactorRiesgoProceso.unicaRespuestaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspuntajeMaximoNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.puntajeMaximoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpuntajeMaximoNull()
            Me(Me.tableTblFactorRiesgoProceso.puntajeMaximoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescripcionFactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.descripcionFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescripcionFactorNull()
            Me(Me.tableTblFactorRiesgoProceso.descripcionFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspesofactorNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.pesofactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpesofactorNull()
            Me(Me.tableTblFactorRiesgoProceso.pesofactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidTipoAuditoriaNull() As Boolean
            Return Me.IsNull(Me.tableTblFactorRiesgoProceso.idTipoAuditoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidTipoAuditoriaNull()
            Me(Me.tableTblFactorRiesgoProceso.idTipoAuditoriaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblFactorRiesgoProcesoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TblFactorRiesgoProcesoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblFactorRiesgoProcesoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblFactorRiesgoProcesoRow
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
