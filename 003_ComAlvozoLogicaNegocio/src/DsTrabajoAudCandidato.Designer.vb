'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DsTrabajoAudCandidato"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DsTrabajoAudCandidato
    Inherits Global.System.Data.DataSet
    
    Private tableTblTrabajoAudCandidato As TblTrabajoAudCandidatoDataTable
    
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
            If (Not (ds.Tables("TblTrabajoAudCandidato")) Is Nothing) Then
                MyBase.Tables.Add(New TblTrabajoAudCandidatoDataTable(ds.Tables("TblTrabajoAudCandidato")))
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
    Public ReadOnly Property TblTrabajoAudCandidato() As TblTrabajoAudCandidatoDataTable
        Get
            Return Me.tableTblTrabajoAudCandidato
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
        Dim cln As DsTrabajoAudCandidato = CType(MyBase.Clone,DsTrabajoAudCandidato)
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
            If (Not (ds.Tables("TblTrabajoAudCandidato")) Is Nothing) Then
                MyBase.Tables.Add(New TblTrabajoAudCandidatoDataTable(ds.Tables("TblTrabajoAudCandidato")))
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
        Me.tableTblTrabajoAudCandidato = CType(MyBase.Tables("TblTrabajoAudCandidato"),TblTrabajoAudCandidatoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTblTrabajoAudCandidato) Is Nothing) Then
                Me.tableTblTrabajoAudCandidato.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DsTrabajoAudCandidato"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsTrabajoAudCandidato.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTblTrabajoAudCandidato = New TblTrabajoAudCandidatoDataTable()
        MyBase.Tables.Add(Me.tableTblTrabajoAudCandidato)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTblTrabajoAudCandidato() As Boolean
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
        Dim ds As DsTrabajoAudCandidato = New DsTrabajoAudCandidato()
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
    
    Public Delegate Sub TblTrabajoAudCandidatoRowChangeEventHandler(ByVal sender As Object, ByVal e As TblTrabajoAudCandidatoRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TblTrabajoAudCandidatoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidTrabajoAudCandidato As Global.System.Data.DataColumn
        
        Private columnnombreTrabajo As Global.System.Data.DataColumn
        
        Private columnfechaInicio As Global.System.Data.DataColumn
        
        Private columnfechaFin As Global.System.Data.DataColumn
        
        Private columnobjetivo As Global.System.Data.DataColumn
        
        Private columnalcance As Global.System.Data.DataColumn
        
        Private columnresponsable As Global.System.Data.DataColumn
        
        Private columnidObjetivoTrabajoAudCandidato As Global.System.Data.DataColumn
        
        Private columnidResponsableTrabajoAudCandidato As Global.System.Data.DataColumn
        
        Private columnidAlcanceTrabajoAudCandidato As Global.System.Data.DataColumn
        
        Private columnidEmpresaAuditada As Global.System.Data.DataColumn
        
        Private columnduracionSemana As Global.System.Data.DataColumn
        
        Private columnduracionDias As Global.System.Data.DataColumn
        
        Private columnduracionEstimada As Global.System.Data.DataColumn
        
        Private columnhorasDiariasLab As Global.System.Data.DataColumn
        
        Private columndiasFeriados As Global.System.Data.DataColumn
        
        Private columncantidadAuditores As Global.System.Data.DataColumn
        
        Private columnvalorHora As Global.System.Data.DataColumn
        
        Private columnotrosGastos As Global.System.Data.DataColumn
        
        Private columncostosPersonal As Global.System.Data.DataColumn
        
        Private columnauditores As Global.System.Data.DataColumn
        
        Private columnhorasSupervisor As Global.System.Data.DataColumn
        
        Private columnhorasAuditor As Global.System.Data.DataColumn
        
        Private columndiasCalendario As Global.System.Data.DataColumn
        
        Private columnfechaFinS As Global.System.Data.DataColumn
        
        Private columncostosPersonalS As Global.System.Data.DataColumn
        
        Private columnidCargo As Global.System.Data.DataColumn
        
        Private columnidResponsabilidad As Global.System.Data.DataColumn
        
        Private columnnombreResponsabilidad As Global.System.Data.DataColumn
        
        Private columnnombreCargo As Global.System.Data.DataColumn
        
        Private columnrespondido As Global.System.Data.DataColumn
        
        Private columnAccion As Global.System.Data.DataColumn
        
        Private columnidEmpresa As Global.System.Data.DataColumn
        
        Private columnidSector As Global.System.Data.DataColumn
        
        Private columnnombreSector As Global.System.Data.DataColumn
        
        Private columnnombreEmpresa As Global.System.Data.DataColumn
        
        Private columncostosestimados As Global.System.Data.DataColumn
        
        Private columnseguimiento As Global.System.Data.DataColumn
        
        Private columnfechaFinConFeriados As Global.System.Data.DataColumn
        
        Private columnNoHoras As Global.System.Data.DataColumn
        
        Private columnvlHora As Global.System.Data.DataColumn
        
        Private columnDescripcionCargoNivel As Global.System.Data.DataColumn
        
        Private columnDescripcionNivel As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TblTrabajoAudCandidato"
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
        Public ReadOnly Property idTrabajoAudCandidatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTrabajoAudCandidato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nombreTrabajoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreTrabajo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fechaInicioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaInicio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fechaFinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaFin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property objetivoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjetivo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property alcanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnalcance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property responsableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresponsable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idObjetivoTrabajoAudCandidatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidObjetivoTrabajoAudCandidato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idResponsableTrabajoAudCandidatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidResponsableTrabajoAudCandidato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idAlcanceTrabajoAudCandidatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidAlcanceTrabajoAudCandidato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaAuditadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresaAuditada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property duracionSemanaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnduracionSemana
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property duracionDiasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnduracionDias
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property duracionEstimadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnduracionEstimada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property horasDiariasLabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhorasDiariasLab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property diasFeriadosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndiasFeriados
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cantidadAuditoresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncantidadAuditores
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valorHoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalorHora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property otrosGastosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnotrosGastos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property costosPersonalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncostosPersonal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property auditoresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnauditores
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property horasSupervisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhorasSupervisor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property horasAuditorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhorasAuditor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property diasCalendarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndiasCalendario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fechaFinSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaFinS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property costosPersonalSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncostosPersonalS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idCargoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidCargo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idResponsabilidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidResponsabilidad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nombreResponsabilidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreResponsabilidad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nombreCargoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreCargo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property respondidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrespondido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AccionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idSectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidSector
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nombreSectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreSector
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nombreEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property costosestimadosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncostosestimados
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property seguimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnseguimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fechaFinConFeriadosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaFinConFeriados
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NoHorasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNoHoras
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlHoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlHora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescripcionCargoNivelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescripcionCargoNivel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescripcionNivelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescripcionNivel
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TblTrabajoAudCandidatoRow
            Get
                Return CType(Me.Rows(index),TblTrabajoAudCandidatoRow)
            End Get
        End Property
        
        Public Event TblTrabajoAudCandidatoRowChanging As TblTrabajoAudCandidatoRowChangeEventHandler
        
        Public Event TblTrabajoAudCandidatoRowChanged As TblTrabajoAudCandidatoRowChangeEventHandler
        
        Public Event TblTrabajoAudCandidatoRowDeleting As TblTrabajoAudCandidatoRowChangeEventHandler
        
        Public Event TblTrabajoAudCandidatoRowDeleted As TblTrabajoAudCandidatoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTblTrabajoAudCandidatoRow(ByVal row As TblTrabajoAudCandidatoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTblTrabajoAudCandidatoRow( _
                    ByVal idTrabajoAudCandidato As Integer,  _
                    ByVal nombreTrabajo As String,  _
                    ByVal fechaInicio As Date,  _
                    ByVal fechaFin As Date,  _
                    ByVal objetivo As String,  _
                    ByVal alcance As String,  _
                    ByVal responsable As String,  _
                    ByVal idObjetivoTrabajoAudCandidato As Integer,  _
                    ByVal idResponsableTrabajoAudCandidato As Integer,  _
                    ByVal idAlcanceTrabajoAudCandidato As Integer,  _
                    ByVal idEmpresaAuditada As Integer,  _
                    ByVal duracionSemana As Decimal,  _
                    ByVal duracionDias As Integer,  _
                    ByVal duracionEstimada As Decimal,  _
                    ByVal horasDiariasLab As Decimal,  _
                    ByVal diasFeriados As Integer,  _
                    ByVal cantidadAuditores As Integer,  _
                    ByVal valorHora As Decimal,  _
                    ByVal otrosGastos As Decimal,  _
                    ByVal costosPersonal As Decimal,  _
                    ByVal auditores As String,  _
                    ByVal horasSupervisor As Decimal,  _
                    ByVal horasAuditor As Decimal,  _
                    ByVal diasCalendario As Integer,  _
                    ByVal fechaFinS As String,  _
                    ByVal costosPersonalS As String,  _
                    ByVal idCargo As Integer,  _
                    ByVal idResponsabilidad As Integer,  _
                    ByVal nombreResponsabilidad As String,  _
                    ByVal nombreCargo As String,  _
                    ByVal respondido As String,  _
                    ByVal Accion As String,  _
                    ByVal idEmpresa As Integer,  _
                    ByVal idSector As Integer,  _
                    ByVal nombreSector As String,  _
                    ByVal nombreEmpresa As String,  _
                    ByVal costosestimados As Decimal,  _
                    ByVal seguimiento As String,  _
                    ByVal fechaFinConFeriados As Date,  _
                    ByVal NoHoras As Integer,  _
                    ByVal vlHora As Decimal,  _
                    ByVal DescripcionCargoNivel As String,  _
                    ByVal DescripcionNivel As String) As TblTrabajoAudCandidatoRow
            Dim rowTblTrabajoAudCandidatoRow As TblTrabajoAudCandidatoRow = CType(Me.NewRow,TblTrabajoAudCandidatoRow)
            Dim columnValuesArray() As Object = New Object() {idTrabajoAudCandidato, nombreTrabajo, fechaInicio, fechaFin, objetivo, alcance, responsable, idObjetivoTrabajoAudCandidato, idResponsableTrabajoAudCandidato, idAlcanceTrabajoAudCandidato, idEmpresaAuditada, duracionSemana, duracionDias, duracionEstimada, horasDiariasLab, diasFeriados, cantidadAuditores, valorHora, otrosGastos, costosPersonal, auditores, horasSupervisor, horasAuditor, diasCalendario, fechaFinS, costosPersonalS, idCargo, idResponsabilidad, nombreResponsabilidad, nombreCargo, respondido, Accion, idEmpresa, idSector, nombreSector, nombreEmpresa, costosestimados, seguimiento, fechaFinConFeriados, NoHoras, vlHora, DescripcionCargoNivel, DescripcionNivel}
            rowTblTrabajoAudCandidatoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTblTrabajoAudCandidatoRow)
            Return rowTblTrabajoAudCandidatoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TblTrabajoAudCandidatoDataTable = CType(MyBase.Clone,TblTrabajoAudCandidatoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TblTrabajoAudCandidatoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidTrabajoAudCandidato = MyBase.Columns("idTrabajoAudCandidato")
            Me.columnnombreTrabajo = MyBase.Columns("nombreTrabajo")
            Me.columnfechaInicio = MyBase.Columns("fechaInicio")
            Me.columnfechaFin = MyBase.Columns("fechaFin")
            Me.columnobjetivo = MyBase.Columns("objetivo")
            Me.columnalcance = MyBase.Columns("alcance")
            Me.columnresponsable = MyBase.Columns("responsable")
            Me.columnidObjetivoTrabajoAudCandidato = MyBase.Columns("idObjetivoTrabajoAudCandidato")
            Me.columnidResponsableTrabajoAudCandidato = MyBase.Columns("idResponsableTrabajoAudCandidato")
            Me.columnidAlcanceTrabajoAudCandidato = MyBase.Columns("idAlcanceTrabajoAudCandidato")
            Me.columnidEmpresaAuditada = MyBase.Columns("idEmpresaAuditada")
            Me.columnduracionSemana = MyBase.Columns("duracionSemana")
            Me.columnduracionDias = MyBase.Columns("duracionDias")
            Me.columnduracionEstimada = MyBase.Columns("duracionEstimada")
            Me.columnhorasDiariasLab = MyBase.Columns("horasDiariasLab")
            Me.columndiasFeriados = MyBase.Columns("diasFeriados")
            Me.columncantidadAuditores = MyBase.Columns("cantidadAuditores")
            Me.columnvalorHora = MyBase.Columns("valorHora")
            Me.columnotrosGastos = MyBase.Columns("otrosGastos")
            Me.columncostosPersonal = MyBase.Columns("costosPersonal")
            Me.columnauditores = MyBase.Columns("auditores")
            Me.columnhorasSupervisor = MyBase.Columns("horasSupervisor")
            Me.columnhorasAuditor = MyBase.Columns("horasAuditor")
            Me.columndiasCalendario = MyBase.Columns("diasCalendario")
            Me.columnfechaFinS = MyBase.Columns("fechaFinS")
            Me.columncostosPersonalS = MyBase.Columns("costosPersonalS")
            Me.columnidCargo = MyBase.Columns("idCargo")
            Me.columnidResponsabilidad = MyBase.Columns("idResponsabilidad")
            Me.columnnombreResponsabilidad = MyBase.Columns("nombreResponsabilidad")
            Me.columnnombreCargo = MyBase.Columns("nombreCargo")
            Me.columnrespondido = MyBase.Columns("respondido")
            Me.columnAccion = MyBase.Columns("Accion")
            Me.columnidEmpresa = MyBase.Columns("idEmpresa")
            Me.columnidSector = MyBase.Columns("idSector")
            Me.columnnombreSector = MyBase.Columns("nombreSector")
            Me.columnnombreEmpresa = MyBase.Columns("nombreEmpresa")
            Me.columncostosestimados = MyBase.Columns("costosestimados")
            Me.columnseguimiento = MyBase.Columns("seguimiento")
            Me.columnfechaFinConFeriados = MyBase.Columns("fechaFinConFeriados")
            Me.columnNoHoras = MyBase.Columns("NoHoras")
            Me.columnvlHora = MyBase.Columns("vlHora")
            Me.columnDescripcionCargoNivel = MyBase.Columns("DescripcionCargoNivel")
            Me.columnDescripcionNivel = MyBase.Columns("DescripcionNivel")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidTrabajoAudCandidato = New Global.System.Data.DataColumn("idTrabajoAudCandidato", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTrabajoAudCandidato)
            Me.columnnombreTrabajo = New Global.System.Data.DataColumn("nombreTrabajo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreTrabajo)
            Me.columnfechaInicio = New Global.System.Data.DataColumn("fechaInicio", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechaInicio)
            Me.columnfechaFin = New Global.System.Data.DataColumn("fechaFin", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechaFin)
            Me.columnobjetivo = New Global.System.Data.DataColumn("objetivo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjetivo)
            Me.columnalcance = New Global.System.Data.DataColumn("alcance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnalcance)
            Me.columnresponsable = New Global.System.Data.DataColumn("responsable", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnresponsable)
            Me.columnidObjetivoTrabajoAudCandidato = New Global.System.Data.DataColumn("idObjetivoTrabajoAudCandidato", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidObjetivoTrabajoAudCandidato)
            Me.columnidResponsableTrabajoAudCandidato = New Global.System.Data.DataColumn("idResponsableTrabajoAudCandidato", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidResponsableTrabajoAudCandidato)
            Me.columnidAlcanceTrabajoAudCandidato = New Global.System.Data.DataColumn("idAlcanceTrabajoAudCandidato", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidAlcanceTrabajoAudCandidato)
            Me.columnidEmpresaAuditada = New Global.System.Data.DataColumn("idEmpresaAuditada", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresaAuditada)
            Me.columnduracionSemana = New Global.System.Data.DataColumn("duracionSemana", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnduracionSemana)
            Me.columnduracionDias = New Global.System.Data.DataColumn("duracionDias", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnduracionDias)
            Me.columnduracionEstimada = New Global.System.Data.DataColumn("duracionEstimada", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnduracionEstimada)
            Me.columnhorasDiariasLab = New Global.System.Data.DataColumn("horasDiariasLab", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhorasDiariasLab)
            Me.columndiasFeriados = New Global.System.Data.DataColumn("diasFeriados", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiasFeriados)
            Me.columncantidadAuditores = New Global.System.Data.DataColumn("cantidadAuditores", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncantidadAuditores)
            Me.columnvalorHora = New Global.System.Data.DataColumn("valorHora", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalorHora)
            Me.columnotrosGastos = New Global.System.Data.DataColumn("otrosGastos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnotrosGastos)
            Me.columncostosPersonal = New Global.System.Data.DataColumn("costosPersonal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncostosPersonal)
            Me.columnauditores = New Global.System.Data.DataColumn("auditores", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnauditores)
            Me.columnhorasSupervisor = New Global.System.Data.DataColumn("horasSupervisor", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhorasSupervisor)
            Me.columnhorasAuditor = New Global.System.Data.DataColumn("horasAuditor", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhorasAuditor)
            Me.columndiasCalendario = New Global.System.Data.DataColumn("diasCalendario", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiasCalendario)
            Me.columnfechaFinS = New Global.System.Data.DataColumn("fechaFinS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechaFinS)
            Me.columncostosPersonalS = New Global.System.Data.DataColumn("costosPersonalS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncostosPersonalS)
            Me.columnidCargo = New Global.System.Data.DataColumn("idCargo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidCargo)
            Me.columnidResponsabilidad = New Global.System.Data.DataColumn("idResponsabilidad", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidResponsabilidad)
            Me.columnnombreResponsabilidad = New Global.System.Data.DataColumn("nombreResponsabilidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreResponsabilidad)
            Me.columnnombreCargo = New Global.System.Data.DataColumn("nombreCargo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreCargo)
            Me.columnrespondido = New Global.System.Data.DataColumn("respondido", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrespondido)
            Me.columnAccion = New Global.System.Data.DataColumn("Accion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccion)
            Me.columnidEmpresa = New Global.System.Data.DataColumn("idEmpresa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidEmpresa)
            Me.columnidSector = New Global.System.Data.DataColumn("idSector", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidSector)
            Me.columnnombreSector = New Global.System.Data.DataColumn("nombreSector", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreSector)
            Me.columnnombreEmpresa = New Global.System.Data.DataColumn("nombreEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreEmpresa)
            Me.columncostosestimados = New Global.System.Data.DataColumn("costosestimados", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncostosestimados)
            Me.columnseguimiento = New Global.System.Data.DataColumn("seguimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnseguimiento)
            Me.columnfechaFinConFeriados = New Global.System.Data.DataColumn("fechaFinConFeriados", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechaFinConFeriados)
            Me.columnNoHoras = New Global.System.Data.DataColumn("NoHoras", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoHoras)
            Me.columnvlHora = New Global.System.Data.DataColumn("vlHora", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvlHora)
            Me.columnDescripcionCargoNivel = New Global.System.Data.DataColumn("DescripcionCargoNivel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescripcionCargoNivel)
            Me.columnDescripcionNivel = New Global.System.Data.DataColumn("DescripcionNivel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescripcionNivel)
            Me.columnnombreTrabajo.DefaultValue = CType("",String)
            Me.columnobjetivo.DefaultValue = CType("",String)
            Me.columnalcance.DefaultValue = CType("",String)
            Me.columnresponsable.DefaultValue = CType("",String)
            Me.columnauditores.DefaultValue = CType("",String)
            Me.columnfechaFinS.DefaultValue = CType("",String)
            Me.columncostosPersonalS.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTblTrabajoAudCandidatoRow() As TblTrabajoAudCandidatoRow
            Return CType(Me.NewRow,TblTrabajoAudCandidatoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TblTrabajoAudCandidatoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TblTrabajoAudCandidatoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TblTrabajoAudCandidatoRowChangedEvent) Is Nothing) Then
                RaiseEvent TblTrabajoAudCandidatoRowChanged(Me, New TblTrabajoAudCandidatoRowChangeEvent(CType(e.Row,TblTrabajoAudCandidatoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TblTrabajoAudCandidatoRowChangingEvent) Is Nothing) Then
                RaiseEvent TblTrabajoAudCandidatoRowChanging(Me, New TblTrabajoAudCandidatoRowChangeEvent(CType(e.Row,TblTrabajoAudCandidatoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TblTrabajoAudCandidatoRowDeletedEvent) Is Nothing) Then
                RaiseEvent TblTrabajoAudCandidatoRowDeleted(Me, New TblTrabajoAudCandidatoRowChangeEvent(CType(e.Row,TblTrabajoAudCandidatoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TblTrabajoAudCandidatoRowDeletingEvent) Is Nothing) Then
                RaiseEvent TblTrabajoAudCandidatoRowDeleting(Me, New TblTrabajoAudCandidatoRowChangeEvent(CType(e.Row,TblTrabajoAudCandidatoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTblTrabajoAudCandidatoRow(ByVal row As TblTrabajoAudCandidatoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsTrabajoAudCandidato = New DsTrabajoAudCandidato()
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
            attribute2.FixedValue = "TblTrabajoAudCandidatoDataTable"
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
    Public Class TblTrabajoAudCandidatoRow
        Inherits Global.System.Data.DataRow
        
        Private tableTblTrabajoAudCandidato As TblTrabajoAudCandidatoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTblTrabajoAudCandidato = CType(Me.Table,TblTrabajoAudCandidatoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTrabajoAudCandidato() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.idTrabajoAudCandidatoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idTrabajoAudCandidato' de la tabla 'TblTrabajoAudCandid"& _ 
                            "ato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.idTrabajoAudCandidatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreTrabajo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.nombreTrabajoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreTrabajo' de la tabla 'TblTrabajoAudCandidato' es D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.nombreTrabajoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fechaInicio() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.fechaInicioColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fechaInicio' de la tabla 'TblTrabajoAudCandidato' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.fechaInicioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fechaFin() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.fechaFinColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fechaFin' de la tabla 'TblTrabajoAudCandidato' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.fechaFinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property objetivo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.objetivoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'objetivo' de la tabla 'TblTrabajoAudCandidato' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.objetivoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property alcance() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.alcanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'alcance' de la tabla 'TblTrabajoAudCandidato' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.alcanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property responsable() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.responsableColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'responsable' de la tabla 'TblTrabajoAudCandidato' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.responsableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idObjetivoTrabajoAudCandidato() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.idObjetivoTrabajoAudCandidatoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idObjetivoTrabajoAudCandidato' de la tabla 'TblTrabajoAud"& _ 
                            "Candidato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.idObjetivoTrabajoAudCandidatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idResponsableTrabajoAudCandidato() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.idResponsableTrabajoAudCandidatoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idResponsableTrabajoAudCandidato' de la tabla 'TblTrabaj"& _ 
                            "oAudCandidato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.idResponsableTrabajoAudCandidatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idAlcanceTrabajoAudCandidato() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.idAlcanceTrabajoAudCandidatoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idAlcanceTrabajoAudCandidato' de la tabla 'TblTrabajoAudC"& _ 
                            "andidato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.idAlcanceTrabajoAudCandidatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresaAuditada() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.idEmpresaAuditadaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresaAuditada' de la tabla 'TblTrabajoAudCandidato' "& _ 
                            "es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.idEmpresaAuditadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property duracionSemana() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.duracionSemanaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'duracionSemana' de la tabla 'TblTrabajoAudCandidato' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.duracionSemanaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property duracionDias() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.duracionDiasColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'duracionDias' de la tabla 'TblTrabajoAudCandidato' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.duracionDiasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property duracionEstimada() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.duracionEstimadaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'duracionEstimada' de la tabla 'TblTrabajoAudCandidato' es"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.duracionEstimadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property horasDiariasLab() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.horasDiariasLabColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'horasDiariasLab' de la tabla 'TblTrabajoAudCandidato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.horasDiariasLabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property diasFeriados() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.diasFeriadosColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'diasFeriados' de la tabla 'TblTrabajoAudCandidato' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.diasFeriadosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cantidadAuditores() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.cantidadAuditoresColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cantidadAuditores' de la tabla 'TblTrabajoAudCandidato' es"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.cantidadAuditoresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valorHora() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.valorHoraColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valorHora' de la tabla 'TblTrabajoAudCandidato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.valorHoraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property otrosGastos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.otrosGastosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'otrosGastos' de la tabla 'TblTrabajoAudCandidato' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.otrosGastosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property costosPersonal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.costosPersonalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'costosPersonal' de la tabla 'TblTrabajoAudCandidato' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.costosPersonalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property auditores() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.auditoresColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'auditores' de la tabla 'TblTrabajoAudCandidato' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.auditoresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property horasSupervisor() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.horasSupervisorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'horasSupervisor' de la tabla 'TblTrabajoAudCandidato' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.horasSupervisorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property horasAuditor() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.horasAuditorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'horasAuditor' de la tabla 'TblTrabajoAudCandidato' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.horasAuditorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property diasCalendario() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.diasCalendarioColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'diasCalendario' de la tabla 'TblTrabajoAudCandidato' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.diasCalendarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fechaFinS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.fechaFinSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fechaFinS' de la tabla 'TblTrabajoAudCandidato' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.fechaFinSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property costosPersonalS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.costosPersonalSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'costosPersonalS' de la tabla 'TblTrabajoAudCandidato' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.costosPersonalSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idCargo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.idCargoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idCargo' de la tabla 'TblTrabajoAudCandidato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.idCargoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idResponsabilidad() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.idResponsabilidadColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idResponsabilidad' de la tabla 'TblTrabajoAudCandidato' "& _ 
                            "es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.idResponsabilidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreResponsabilidad() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.nombreResponsabilidadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreResponsabilidad' de la tabla 'TblTrabajoAudCandida"& _ 
                            "to' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.nombreResponsabilidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreCargo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.nombreCargoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreCargo' de la tabla 'TblTrabajoAudCandidato' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.nombreCargoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property respondido() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.respondidoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'respondido' de la tabla 'TblTrabajoAudCandidato' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.respondidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Accion() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.AccionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Accion' de la tabla 'TblTrabajoAudCandidato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.AccionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idEmpresa() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.idEmpresaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idEmpresa' de la tabla 'TblTrabajoAudCandidato' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.idEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idSector() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.idSectorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'idSector' de la tabla 'TblTrabajoAudCandidato' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.idSectorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreSector() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.nombreSectorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreSector' de la tabla 'TblTrabajoAudCandidato' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.nombreSectorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nombreEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.nombreEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nombreEmpresa' de la tabla 'TblTrabajoAudCandidato' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.nombreEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property costosestimados() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.costosestimadosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'costosestimados' de la tabla 'TblTrabajoAudCandidato' es"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.costosestimadosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property seguimiento() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.seguimientoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'seguimiento' de la tabla 'TblTrabajoAudCandidato' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.seguimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fechaFinConFeriados() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.fechaFinConFeriadosColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fechaFinConFeriados' de la tabla 'TblTrabajoAudCandidato'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.fechaFinConFeriadosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NoHoras() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.NoHorasColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NoHoras' de la tabla 'TblTrabajoAudCandidato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.NoHorasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlHora() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.vlHoraColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'vlHora' de la tabla 'TblTrabajoAudCandidato' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.vlHoraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescripcionCargoNivel() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.DescripcionCargoNivelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DescripcionCargoNivel' de la tabla 'TblTrabajoAudCandida"& _ 
                            "to' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.DescripcionCargoNivelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescripcionNivel() As String
            Get
                Try 
                    Return CType(Me(Me.tableTblTrabajoAudCandidato.DescripcionNivelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DescripcionNivel' de la tabla 'TblTrabajoAudCandidato' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTblTrabajoAudCandidato.DescripcionNivelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidTrabajoAudCandidatoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.idTrabajoAudCandidatoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidTrabajoAudCandidatoNull()
            Me(Me.tableTblTrabajoAudCandidato.idTrabajoAudCandidatoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreTrabajoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.nombreTrabajoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreTrabajoNull()
            Me(Me.tableTblTrabajoAudCandidato.nombreTrabajoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfechaInicioNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.fechaInicioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfechaInicioNull()
            Me(Me.tableTblTrabajoAudCandidato.fechaInicioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfechaFinNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.fechaFinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfechaFinNull()
            Me(Me.tableTblTrabajoAudCandidato.fechaFinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsobjetivoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.objetivoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetobjetivoNull()
            Me(Me.tableTblTrabajoAudCandidato.objetivoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsalcanceNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.alcanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetalcanceNull()
            Me(Me.tableTblTrabajoAudCandidato.alcanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsresponsableNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.responsableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetresponsableNull()
            Me(Me.tableTblTrabajoAudCandidato.responsableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidObjetivoTrabajoAudCandidatoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.idObjetivoTrabajoAudCandidatoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidObjetivoTrabajoAudCandidatoNull()
            Me(Me.tableTblTrabajoAudCandidato.idObjetivoTrabajoAudCandidatoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidResponsableTrabajoAudCandidatoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.idResponsableTrabajoAudCandidatoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidResponsableTrabajoAudCandidatoNull()
            Me(Me.tableTblTrabajoAudCandidato.idResponsableTrabajoAudCandidatoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidAlcanceTrabajoAudCandidatoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.idAlcanceTrabajoAudCandidatoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidAlcanceTrabajoAudCandidatoNull()
            Me(Me.tableTblTrabajoAudCandidato.idAlcanceTrabajoAudCandidatoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaAuditadaNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.idEmpresaAuditadaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaAuditadaNull()
            Me(Me.tableTblTrabajoAudCandidato.idEmpresaAuditadaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsduracionSemanaNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.duracionSemanaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetduracionSemanaNull()
            Me(Me.tableTblTrabajoAudCandidato.duracionSemanaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsduracionDiasNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.duracionDiasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetduracionDiasNull()
            Me(Me.tableTblTrabajoAudCandidato.duracionDiasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsduracionEstimadaNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.duracionEstimadaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetduracionEstimadaNull()
            Me(Me.tableTblTrabajoAudCandidato.duracionEstimadaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IshorasDiariasLabNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.horasDiariasLabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SethorasDiariasLabNull()
            Me(Me.tableTblTrabajoAudCandidato.horasDiariasLabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdiasFeriadosNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.diasFeriadosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdiasFeriadosNull()
            Me(Me.tableTblTrabajoAudCandidato.diasFeriadosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscantidadAuditoresNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.cantidadAuditoresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcantidadAuditoresNull()
            Me(Me.tableTblTrabajoAudCandidato.cantidadAuditoresColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvalorHoraNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.valorHoraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvalorHoraNull()
            Me(Me.tableTblTrabajoAudCandidato.valorHoraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsotrosGastosNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.otrosGastosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetotrosGastosNull()
            Me(Me.tableTblTrabajoAudCandidato.otrosGastosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscostosPersonalNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.costosPersonalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcostosPersonalNull()
            Me(Me.tableTblTrabajoAudCandidato.costosPersonalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsauditoresNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.auditoresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetauditoresNull()
            Me(Me.tableTblTrabajoAudCandidato.auditoresColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IshorasSupervisorNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.horasSupervisorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SethorasSupervisorNull()
            Me(Me.tableTblTrabajoAudCandidato.horasSupervisorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IshorasAuditorNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.horasAuditorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SethorasAuditorNull()
            Me(Me.tableTblTrabajoAudCandidato.horasAuditorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdiasCalendarioNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.diasCalendarioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdiasCalendarioNull()
            Me(Me.tableTblTrabajoAudCandidato.diasCalendarioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfechaFinSNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.fechaFinSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfechaFinSNull()
            Me(Me.tableTblTrabajoAudCandidato.fechaFinSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscostosPersonalSNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.costosPersonalSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcostosPersonalSNull()
            Me(Me.tableTblTrabajoAudCandidato.costosPersonalSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidCargoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.idCargoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidCargoNull()
            Me(Me.tableTblTrabajoAudCandidato.idCargoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidResponsabilidadNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.idResponsabilidadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidResponsabilidadNull()
            Me(Me.tableTblTrabajoAudCandidato.idResponsabilidadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreResponsabilidadNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.nombreResponsabilidadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreResponsabilidadNull()
            Me(Me.tableTblTrabajoAudCandidato.nombreResponsabilidadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreCargoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.nombreCargoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreCargoNull()
            Me(Me.tableTblTrabajoAudCandidato.nombreCargoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrespondidoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.respondidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrespondidoNull()
            Me(Me.tableTblTrabajoAudCandidato.respondidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAccionNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.AccionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAccionNull()
            Me(Me.tableTblTrabajoAudCandidato.AccionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.idEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidEmpresaNull()
            Me(Me.tableTblTrabajoAudCandidato.idEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidSectorNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.idSectorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidSectorNull()
            Me(Me.tableTblTrabajoAudCandidato.idSectorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreSectorNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.nombreSectorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreSectorNull()
            Me(Me.tableTblTrabajoAudCandidato.nombreSectorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnombreEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.nombreEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnombreEmpresaNull()
            Me(Me.tableTblTrabajoAudCandidato.nombreEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscostosestimadosNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.costosestimadosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcostosestimadosNull()
            Me(Me.tableTblTrabajoAudCandidato.costosestimadosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsseguimientoNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.seguimientoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetseguimientoNull()
            Me(Me.tableTblTrabajoAudCandidato.seguimientoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfechaFinConFeriadosNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.fechaFinConFeriadosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfechaFinConFeriadosNull()
            Me(Me.tableTblTrabajoAudCandidato.fechaFinConFeriadosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoHorasNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.NoHorasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoHorasNull()
            Me(Me.tableTblTrabajoAudCandidato.NoHorasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlHoraNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.vlHoraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlHoraNull()
            Me(Me.tableTblTrabajoAudCandidato.vlHoraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescripcionCargoNivelNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.DescripcionCargoNivelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescripcionCargoNivelNull()
            Me(Me.tableTblTrabajoAudCandidato.DescripcionCargoNivelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescripcionNivelNull() As Boolean
            Return Me.IsNull(Me.tableTblTrabajoAudCandidato.DescripcionNivelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescripcionNivelNull()
            Me(Me.tableTblTrabajoAudCandidato.DescripcionNivelColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TblTrabajoAudCandidatoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TblTrabajoAudCandidatoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TblTrabajoAudCandidatoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TblTrabajoAudCandidatoRow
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
