' Stand-in for Microsoft SQL Server's ADO.NET provider (System.Data.SqlClient): a DbProviderFactory whose
' connections, commands and readers run the T-SQL of the DAOs on PostgreSQL through Npgsql.
Imports NpgsqlTypes

Public NotInheritable Class FabricaSqlServer
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New FabricaSqlServer

    Public Overrides Function CreateConnection() As DbConnection
        Return New ConexionSqlServer
    End Function

    Public Overrides Function CreateCommand() As DbCommand
        Return New ComandoSqlServer
    End Function

    Public Overrides Function CreateParameter() As DbParameter
        ' Parameters are NpgsqlParameter instances, not SqlParameter, so SqlDbType and other
        ' SqlClient-specific members are absent.
        Return New NpgsqlParameter
    End Function

    Public Overrides Function CreateDataAdapter() As DbDataAdapter
        Return New AdaptadorSqlServer
    End Function
End Class

Public Class AdaptadorSqlServer
    Inherits DbDataAdapter
End Class

Public Class ConexionSqlServer
    Inherits DbConnection

    Friend ReadOnly Interna As New NpgsqlConnection

    Public Overrides Property ConnectionString As String
        Get
            Return Interna.ConnectionString
        End Get
        Set(value As String)
            Interna.ConnectionString = value
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return Interna.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Interna.DataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return Interna.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return Interna.State
        End Get
    End Property

    Public Overrides Sub Open()
        Interna.Open()
        ' Unlike SqlConnection.Open, each open also loads the process-wide name catalog, though
        ' its query runs only until one load has completed.
        Catalogo.Cargar(Interna)
    End Sub

    Public Overrides Sub Close()
        Interna.Close()
    End Sub

    Public Overrides Sub ChangeDatabase(databaseName As String)
        Interna.ChangeDatabase(databaseName)
    End Sub

    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        Return New TransaccionSqlServer(Me, Interna.BeginTransaction(isolationLevel))
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Dim cmd As New ComandoSqlServer
        cmd.Connection = Me
        Return cmd
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Interna.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

Public Class TransaccionSqlServer
    Inherits DbTransaction

    Private ReadOnly conexion As ConexionSqlServer
    Friend ReadOnly Interna As NpgsqlTransaction

    Friend Sub New(ByVal conexion As ConexionSqlServer, ByVal interna As NpgsqlTransaction)
        Me.conexion = conexion
        Me.Interna = interna
    End Sub

    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return conexion
        End Get
    End Property

    Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
        Get
            Return Interna.IsolationLevel
        End Get
    End Property

    Public Overrides Sub Commit()
        Interna.Commit()
    End Sub

    Public Overrides Sub Rollback()
        Interna.Rollback()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Interna.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

Public Class ComandoSqlServer
    Inherits DbCommand

    Private ReadOnly parametros As NpgsqlParameterCollection = New NpgsqlCommand().Parameters
    Private conexion As ConexionSqlServer
    Private transaccion As TransaccionSqlServer
    Private Shared ReadOnly procedimientos As New System.Collections.Concurrent.ConcurrentDictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Overrides Property CommandText As String
    Public Overrides Property CommandTimeout As Integer = 30
    Public Overrides Property CommandType As CommandType = CommandType.Text
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return conexion
        End Get
        Set(value As DbConnection)
            conexion = CType(value, ConexionSqlServer)
        End Set
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return transaccion
        End Get
        Set(value As DbTransaction)
            transaccion = CType(value, TransaccionSqlServer)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return parametros
        End Get
    End Property

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return New NpgsqlParameter
    End Function

    ''' <summary>
    ''' Cancel and Prepare do nothing here, unlike SqlCommand, which asks the server to stop the
    ''' running command or to prepare it.
    ''' </summary>
    Public Overrides Sub Cancel()
    End Sub

    Public Overrides Sub Prepare()
    End Sub

    Public Overrides Function ExecuteNonQuery() As Integer
        Dim lote As Lote = Nothing
        Using cmd As NpgsqlCommand = Preparar(lote)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Dim lote As Lote = Nothing
        Using cmd As NpgsqlCommand = Preparar(lote)
            ' Scalar bigint results come back as Integer when they fit, so 7L gives 7, where
            ' SqlCommand returns a Long for a bigint value.
            Return LectorSqlServer.Valor(cmd.ExecuteScalar())
        End Using
    End Function

    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Dim lote As Lote = Nothing
        Dim cmd As NpgsqlCommand = Preparar(lote)
        Dim r As NpgsqlDataReader = cmd.ExecuteReader(behavior)
        ' a procedure that returns a cursor: its rows come after the row that names the cursor
        If cmd.CommandText.Contains("; FETCH ALL FROM ") Then r.NextResult()
        Return New LectorSqlServer(cmd, r, lote)
    End Function

    ''' <summary>An Npgsql command with the PostgreSQL text of this command and its parameters.</summary>
    Private Function Preparar(ByRef lote As Lote) As NpgsqlCommand
        Dim cmd As NpgsqlCommand = Nuevo("")
        If CommandType = CommandType.StoredProcedure Then
            cmd.CommandText = Llamada(CommandText.Trim())
            Vacios(cmd)
            Return cmd
        End If
        lote = Traductor.Traducir(CommandText)
        Dim textos As New List(Of String)
        Dim columnas As List(Of String) = Nothing
        For Each s As Sentencia In lote.Sentencias
            ' Each IF condition is run now, while the command is prepared, so it sees the data
            ' before any earlier statement of the same batch has run; SQL Server decides it in
            ' order inside the batch.
            Resolver(s, textos, columnas)
        Next
        lote = New Lote With {.Apodos = lote.Apodos, .Nombres = lote.Nombres}
        lote.Sentencias.Add(New Sentencia With {.Columnas = columnas})
        cmd.CommandText = String.Join(";" & vbLf, textos)
        Vacios(cmd)
        Return cmd
    End Function

    ''' <summary>
    ''' SQL Server takes an empty string as 0 where a number is expected (a column compared with or
    ''' set to it); PostgreSQL refuses it. The types PostgreSQL infers for the statement's parameters
    ''' (PREPARE, under a savepoint in a transaction) say which empty strings go as 0.
    ''' </summary>
    Private Sub Vacios(ByVal cmd As NpgsqlCommand)
        If Not cmd.Parameters.Cast(Of NpgsqlParameter)().Any(Function(p) "".Equals(p.Value)) Then Return
        For Each parte As String In cmd.CommandText.Split(New String() {";" & vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim nombres As New List(Of String)
            Dim texto As String = Text.RegularExpressions.Regex.Replace(parte, "@(\w+)", Function(m)
                                                                                              If Not nombres.Contains(m.Groups(1).Value) Then nombres.Add(m.Groups(1).Value)
                                                                                              Return "$" & (nombres.IndexOf(m.Groups(1).Value) + 1)
                                                                                          End Function)
            Dim tipos As String = Nothing
            Try
                If transaccion IsNot Nothing Then Sonda("SAVEPOINT compat_sonda")
                Sonda("PREPARE compat_sonda AS " & texto)
                tipos = CStr(Sonda("SELECT array_to_string(parameter_types, ',') FROM pg_prepared_statements WHERE name = 'compat_sonda'"))
                Sonda("DEALLOCATE compat_sonda")
                If transaccion IsNot Nothing Then Sonda("RELEASE SAVEPOINT compat_sonda")
            Catch ex As PostgresException
                If transaccion IsNot Nothing Then Sonda("ROLLBACK TO SAVEPOINT compat_sonda")
            End Try
            If tipos Is Nothing Then Continue For
            Dim t As String() = tipos.Split(","c)
            For k As Integer = 0 To Math.Min(t.Length, nombres.Count) - 1
                Dim par As NpgsqlParameter = cmd.Parameters.Cast(Of NpgsqlParameter)().FirstOrDefault(Function(p) String.Equals(p.ParameterName, nombres(k), StringComparison.OrdinalIgnoreCase))
                If par IsNot Nothing AndAlso "".Equals(par.Value) AndAlso {"integer", "bigint", "smallint", "numeric", "double precision", "real"}.Contains(t(k)) Then
                    par.Value = 0
                    par.NpgsqlDbType = NpgsqlDbType.Integer
                End If
            Next
        Next
    End Sub

    Private Function Sonda(ByVal texto As String) As Object
        Using c As New NpgsqlCommand(texto, conexion.Interna)
            If transaccion IsNot Nothing Then c.Transaction = transaccion.Interna
            Return c.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Adds the statements to run; an IF is decided here, on the same connection and transaction.</summary>
    Private Sub Resolver(ByVal s As Sentencia, ByVal textos As List(Of String), ByRef columnas As List(Of String))
        If s.Condicion Is Nothing Then
            If textos.Count = 0 OrElse columnas Is Nothing Then columnas = s.Columnas
            textos.Add(s.Sql)
            Return
        End If
        Dim cumple As Boolean
        Using cond As NpgsqlCommand = Nuevo(s.Condicion)
            cumple = Convert.ToInt32(cond.ExecuteScalar()) = 1
        End Using
        If cumple Then
            Resolver(s.Entonces, textos, columnas)
        ElseIf s.SiNo IsNot Nothing Then
            Resolver(s.SiNo, textos, columnas)
        End If
    End Sub

    Private Function Nuevo(ByVal texto As String) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(texto, conexion.Interna)
        If transaccion IsNot Nothing Then cmd.Transaction = transaccion.Interna
        cmd.CommandTimeout = CommandTimeout
        For Each p As DbParameter In parametros
            Dim valor As Object = p.Value
            If valor Is Nothing Then
                ' SqlClient reports a parameter with no value through a server-side SqlException;
                ' here an InvalidOperationException is thrown before anything is sent.
                Throw New InvalidOperationException("The parameterized query expects the parameter '" & p.ParameterName & "', which was not supplied.")
            End If
            If TypeOf valor Is Char Then valor = valor.ToString()
            If valor.GetType().IsEnum Then valor = Convert.ChangeType(valor, [Enum].GetUnderlyingType(valor.GetType()))
            Dim np As New NpgsqlParameter(Traductor.NombreParametro(p.ParameterName), valor)
            ' Strings and NULLs go untyped, so PostgreSQL takes the type the SQL gives them.
            If TypeOf valor Is String OrElse valor Is DBNull.Value Then np.NpgsqlDbType = NpgsqlDbType.Unknown
            cmd.Parameters.Add(np)
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' A stored procedure is a PostgreSQL function (or procedure) of the same name; arguments go by name.
    ''' A function returning refcursor opens a cursor named as the function, whose rows are the result.
    ''' </summary>
    Private Function Llamada(ByVal nombre As String) As String
        Dim partes As String() = nombre.Replace("[", "").Replace("]", "").Split("."c)
        Dim proc As String = partes(partes.Length - 1).ToLowerInvariant()
        Dim firma As String = Nothing
        ' Signatures are cached per lowercase name for the life of the process, so a function
        ' changed or dropped later is still called with the cached argument list, unlike
        ' SqlClient, which sends each call to the server by name.
        If Not procedimientos.TryGetValue(proc, firma) Then
            Using cat As New NpgsqlCommand("SELECT p.prokind::text || '|' || (p.prorettype = 'void'::regtype)::text || '|' || coalesce(array_to_string(p.proargnames, ',', ''), '') || '|' || coalesce(array_to_string(p.proargmodes, ','), '') || '|' || p.pronargs::text || '|' || (p.prorettype = 'refcursor'::regtype)::text FROM pg_proc p JOIN pg_namespace n ON n.oid = p.pronamespace WHERE n.nspname = current_schema() AND p.proname = @n LIMIT 1", conexion.Interna)
                If transaccion IsNot Nothing Then cat.Transaction = transaccion.Interna
                cat.Parameters.AddWithValue("n", proc)
                firma = TryCast(cat.ExecuteScalar(), String)
            End Using
            ' A missing procedure raises InvalidOperationException here, not the SqlException that
            ' SqlClient gives.
            If firma Is Nothing Then Throw New InvalidOperationException("Could not find stored procedure '" & nombre & "'.")
            procedimientos.TryAdd(proc, firma)
        End If
        Dim f As String() = firma.Split("|"c)
        Dim nombresArg As String() = If(f(2) = "", New String() {}, f(2).Split(","c))
        Dim modos As String() = If(f(3) = "", New String() {}, f(3).Split(","c))
        Dim cuantos As Integer = Integer.Parse(f(4))
        Dim args As New List(Of String)
        If nombresArg.Length = 0 Then
            For Each p As DbParameter In parametros
                args.Add("@" & Traductor.NombreParametro(p.ParameterName))
            Next
        Else
            For k As Integer = 0 To nombresArg.Length - 1
                If modos.Length > 0 AndAlso Not (modos(k) = "i" OrElse modos(k) = "b" OrElse modos(k) = "v") Then Continue For
                If args.Count >= cuantos Then Exit For
                Dim arg As String = Llano(nombresArg(k))
                ' An argument with no matching parameter is passed as NULL; SQL Server instead
                ' rejects the call when that argument has no default.
                Dim elegido As String = "NULL"
                ' Parameters that match no argument are dropped, where SQL Server rejects a
                ' parameter name the procedure lacks.
                For Each p As DbParameter In parametros
                    If Llano(p.ParameterName) = arg Then elegido = "@" & Traductor.NombreParametro(p.ParameterName)
                Next
                args.Add(elegido)
            Next
        End If
        Dim lista As String = proc & "(" & String.Join(", ", args) & ")"
        If f(0) = "p" Then Return "CALL " & lista
        If f(1) = "true" Then Return "SELECT " & lista
        ' a function that returns a cursor opens it under its own name (its result columns vary)
        If f(5) = "true" Then Return "SELECT " & lista & "; FETCH ALL FROM " & proc
        Return "SELECT * FROM " & lista
    End Function

    Private Shared Function Llano(ByVal nombre As String) As String
        Dim n As String = Traductor.NombreParametro(nombre).TrimStart("_"c)
        If n.StartsWith("p_") Then n = n.Substring(2)
        Return n
    End Function
End Class

''' <summary>Spelling of the schema's names, read from compat_nombres (filled by compat.sql's DDL trigger).</summary>
Friend NotInheritable Class Catalogo
    Private Shared nombres As Dictionary(Of String, String)
    Private Shared ReadOnly candado As New Object

    Public Shared Sub Cargar(ByVal con As NpgsqlConnection)
        If nombres IsNot Nothing Then Return
        SyncLock candado
            If nombres IsNot Nothing Then Return
            Dim d As New Dictionary(Of String, String)
            Try
                Using cmd As New NpgsqlCommand("SELECT minuscula, nombre FROM compat_nombres", con)
                    Using r As NpgsqlDataReader = cmd.ExecuteReader()
                        While r.Read()
                            d(r.GetString(0)) = r.GetString(1)
                        End While
                    End Using
                End Using
            Catch ex As PostgresException
                ' no compatibility script: names stay as PostgreSQL gives them
            End Try
            nombres = d
        End SyncLock
    End Sub

    Public Shared Function Buscar(ByVal minuscula As String) As String
        Dim d As Dictionary(Of String, String) = nombres
        Dim n As String = Nothing
        If d IsNot Nothing AndAlso d.TryGetValue(minuscula, n) Then Return n
        Return Nothing
    End Function
End Class

''' <summary>Reads the PostgreSQL rows back with the column names in the case SQL Server gives them, and int8 as int.</summary>
Public Class LectorSqlServer
    Inherits DbDataReader

    Private ReadOnly cmd As NpgsqlCommand
    Private ReadOnly r As NpgsqlDataReader
    Private ReadOnly lote As Lote
    Private nombresActuales As String()
    Private primerResultado As Boolean = True

    Friend Sub New(ByVal cmd As NpgsqlCommand, ByVal r As NpgsqlDataReader, ByVal lote As Lote)
        Me.cmd = cmd
        Me.r = r
        Me.lote = lote
    End Sub

    Friend Shared Function Valor(ByVal v As Object) As Object
        If TypeOf v Is Long Then
            Dim l As Long = CLng(v)
            If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
        End If
        Return v
    End Function

    Private Function Nombres() As String()
        If nombresActuales IsNot Nothing AndAlso nombresActuales.Length = r.FieldCount Then Return nombresActuales
        Dim res(r.FieldCount - 1) As String
        Dim columnas As List(Of String) = Nothing
        If primerResultado AndAlso lote IsNot Nothing AndAlso lote.Sentencias.Count > 0 Then columnas = lote.Sentencias(0).Columnas
        If columnas IsNot Nothing AndAlso columnas.Count <> r.FieldCount Then columnas = Nothing
        For k As Integer = 0 To r.FieldCount - 1
            Dim pg As String = r.GetName(k)
            Dim n As String = Nothing
            If columnas IsNot Nothing Then
                n = columnas(k)
                If n Is Nothing Then n = ""
            End If
            If n Is Nothing AndAlso lote IsNot Nothing Then lote.Apodos.TryGetValue(pg, n)
            If n Is Nothing Then n = Catalogo.Buscar(pg)
            If n Is Nothing AndAlso lote IsNot Nothing Then lote.Nombres.TryGetValue(pg, n)
            If n Is Nothing AndAlso pg = "?column?" Then n = ""
            If n Is Nothing Then n = pg
            res(k) = n
        Next
        nombresActuales = res
        Return res
    End Function

    Public Overrides ReadOnly Property Depth As Integer
        Get
            Return r.Depth
        End Get
    End Property

    Public Overrides ReadOnly Property FieldCount As Integer
        Get
            Return r.FieldCount
        End Get
    End Property

    Public Overrides ReadOnly Property HasRows As Boolean
        Get
            Return r.HasRows
        End Get
    End Property

    Public Overrides ReadOnly Property IsClosed As Boolean
        Get
            Return r.IsClosed
        End Get
    End Property

    Public Overrides ReadOnly Property RecordsAffected As Integer
        Get
            Return r.RecordsAffected
        End Get
    End Property

    Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
        Get
            Return GetValue(ordinal)
        End Get
    End Property

    Default Public Overrides ReadOnly Property Item(name As String) As Object
        Get
            Return GetValue(GetOrdinal(name))
        End Get
    End Property

    Public Overrides Sub Close()
        r.Close()
        cmd.Dispose()
    End Sub

    Public Overrides Function GetName(ordinal As Integer) As String
        Return Nombres()(ordinal)
    End Function

    Public Overrides Function GetOrdinal(name As String) As Integer
        Dim n As String() = Nombres()
        For k As Integer = 0 To n.Length - 1
            If String.Equals(n(k), name, StringComparison.OrdinalIgnoreCase) Then Return k
        Next
        Throw New IndexOutOfRangeException(name)
    End Function

    Public Overrides Function GetFieldType(ordinal As Integer) As Type
        Dim t As Type = r.GetFieldType(ordinal)
        ' bigint columns report Integer as their type, unlike SqlDataReader, which reports Int64;
        ' GetValue narrows the values to match when they fit.
        If t Is GetType(Long) Then Return GetType(Integer)
        Return t
    End Function

    Public Overrides Function GetDataTypeName(ordinal As Integer) As String
        Return r.GetDataTypeName(ordinal)
    End Function

    Public Overrides Function GetValue(ordinal As Integer) As Object
        Return Valor(r.GetValue(ordinal))
    End Function

    Public Overrides Function GetValues(values() As Object) As Integer
        Dim n As Integer = Math.Min(values.Length, r.FieldCount)
        For k As Integer = 0 To n - 1
            values(k) = GetValue(k)
        Next
        Return n
    End Function

    Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
        Return r.IsDBNull(ordinal)
    End Function

    ''' <summary>
    ''' The typed getters convert the value with Convert, where SqlDataReader throws
    ''' InvalidCastException on a column of another type; for example, GetInt32 on a numeric 4.6
    ''' gives 5.
    ''' </summary>
    Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
        Return Convert.ToBoolean(r.GetValue(ordinal))
    End Function

    Public Overrides Function GetByte(ordinal As Integer) As Byte
        Return Convert.ToByte(r.GetValue(ordinal))
    End Function

    Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
        Return r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function

    Public Overrides Function GetChar(ordinal As Integer) As Char
        Return r.GetChar(ordinal)
    End Function

    Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
        Return r.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function

    Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
        Return r.GetDateTime(ordinal)
    End Function

    Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
        Return Convert.ToDecimal(r.GetValue(ordinal))
    End Function

    Public Overrides Function GetDouble(ordinal As Integer) As Double
        Return Convert.ToDouble(r.GetValue(ordinal))
    End Function

    Public Overrides Function GetFloat(ordinal As Integer) As Single
        Return Convert.ToSingle(r.GetValue(ordinal))
    End Function

    Public Overrides Function GetGuid(ordinal As Integer) As Guid
        Return r.GetGuid(ordinal)
    End Function

    Public Overrides Function GetInt16(ordinal As Integer) As Short
        Return Convert.ToInt16(r.GetValue(ordinal))
    End Function

    Public Overrides Function GetInt32(ordinal As Integer) As Integer
        Return Convert.ToInt32(r.GetValue(ordinal))
    End Function

    Public Overrides Function GetInt64(ordinal As Integer) As Long
        Return Convert.ToInt64(r.GetValue(ordinal))
    End Function

    ''' <summary>
    ''' A NULL column gives an empty string here, since Convert.ToString turns DBNull into an empty
    ''' string; SqlDataReader.GetString throws on NULL.
    ''' </summary>
    Public Overrides Function GetString(ordinal As Integer) As String
        Return Convert.ToString(r.GetValue(ordinal))
    End Function

    Public Overrides Function GetEnumerator() As IEnumerator
        Return New DbEnumerator(Me)
    End Function

    Public Overrides Function GetSchemaTable() As DataTable
        Dim t As DataTable = r.GetSchemaTable()
        If t Is Nothing Then Return Nothing
        Dim n As String() = Nombres()
        For Each fila As DataRow In t.Rows
            Dim k As Integer = CInt(fila("ColumnOrdinal"))
            If k >= 0 AndAlso k < n.Length Then fila("ColumnName") = n(k)
            If fila("DataType") Is GetType(Long) Then fila("DataType") = GetType(Integer)
        Next
        Return t
    End Function

    Public Overrides Function NextResult() As Boolean
        nombresActuales = Nothing
        primerResultado = False
        Return r.NextResult()
    End Function

    Public Overrides Function Read() As Boolean
        Return r.Read()
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            r.Dispose()
            cmd.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
