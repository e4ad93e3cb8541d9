Imports System.Configuration
Imports System.Data.Common
Imports Com.Alvozo.AccesoDatos

''' <summary>
''' The Spring object "DataBase" (not a singleton): provider and connection string come from the
''' connection string "Audap" of the configuration, through DbProviderFactories.
''' </summary>
Public Class DataBase
    Implements IDataBase

    ''' <summary>
    ''' Key of the connectionStrings entry that supplies both the connection string and the ADO.NET
    ''' provider name.
    ''' </summary>
    Private Const NombreConexion As String = "Audap"

    ''' <summary>
    ''' Shared by every instance and filled once by ObtenerFabrica, so configuration changes are not
    ''' read again while the process runs.
    ''' </summary>
    Private Shared fabrica As DbProviderFactory
    Private Shared cadenaConexion As String

    ''' <summary>
    ''' Set per instance only between BeginTran and the end of the transaction; Liberar compares
    ''' against it so that this connection stays open.
    ''' </summary>
    Private conexion As DbConnection
    Private transaccion As DbTransaction

    ''' <summary>
    ''' Reads the configuration on the first call only and caches both the factory and the
    ''' connection string. A missing entry raises ConfigurationErrorsException, and an unregistered
    ''' provider name makes GetFactory throw.
    ''' </summary>
    Private Shared Function ObtenerFabrica() As DbProviderFactory
        If fabrica Is Nothing Then
            Dim config As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(NombreConexion)
            If config Is Nothing Then
                Throw New ConfigurationErrorsException("No existe la cadena de conexión '" & NombreConexion & "'.")
            End If
            cadenaConexion = config.ConnectionString
            fabrica = DbProviderFactories.GetFactory(config.ProviderName)
        End If
        Return fabrica
    End Function

    ''' <summary>The transaction's connection, or a new open one.</summary>
    Private Function Abrir() As DbConnection
        If transaccion IsNot Nothing Then
            Return conexion
        End If
        ' ObtenerFabrica must run before cadenaConexion is read, because that call is what fills
        ' the string on first use.
        Dim con As DbConnection = ObtenerFabrica().CreateConnection()
        con.ConnectionString = cadenaConexion
        con.Open()
        Return con
    End Function

    ''' <summary>
    ''' Disposes connections opened for a single call; the transaction's connection stays open until
    ''' CommitTran, RollbackTran or Close.
    ''' </summary>
    Private Sub Liberar(ByVal con As DbConnection)
        If con IsNot conexion Then
            con.Dispose()
        End If
    End Sub

    Private Function CrearComando(ByVal con As DbConnection, ByVal sql As String, ByVal tipo As CommandType, ByVal parametros() As CmdParameter) As DbCommand
        Dim cmd As DbCommand = con.CreateCommand()
        cmd.CommandText = sql
        cmd.CommandType = tipo
        ' This is Nothing outside a transaction; inside one it binds every command to the open
        ' transaction on the shared connection.
        cmd.Transaction = transaccion
        For Each p As CmdParameter In parametros
            Dim parametro As DbParameter = cmd.CreateParameter()
            ' Names are trimmed, so " @id" and "@id" bind the same placeholder; a DBNull.Value
            ' reaches the database as NULL.
            parametro.ParameterName = p.Name.Trim()
            parametro.Value = p.Value
            cmd.Parameters.Add(parametro)
        Next
        Return cmd
    End Function

    ''' <summary>The parameters actually given (arrays sized larger than filled leave Nothing slots).</summary>
    Private Shared Function Filtrar(ByVal parametros() As CmdParameter) As CmdParameter()
        If parametros Is Nothing Then
            Return New CmdParameter() {}
        End If
        Return Array.FindAll(parametros, Function(p) p IsNot Nothing)
    End Function

    Private Shared Sub Registrar(ByVal sql As String, ByVal parametros() As CmdParameter, ByVal inicio As DateTime)
        ' After Filtrar the array is never Nothing, so Length needs no null check; with nothing to
        ' log, the overload without parameters is used.
        If parametros.Length = 0 Then
            DatabaseLogger.LogExecution(sql, inicio, DateTime.Now)
        Else
            DatabaseLogger.LogExecution(sql, parametros, inicio, DateTime.Now)
        End If
    End Sub

    Public Sub ExecuteQuery(ByVal ds As DataSet, ByVal sql As String, ByVal tipo As CommandType, ByVal ParamArray parametros() As CmdParameter) Implements IDataBase.ExecuteQuery
        Dim dados As CmdParameter() = Filtrar(parametros)
        ' The start time is taken before the connection opens, so the logged span covers opening,
        ' running and filling.
        Dim inicio As DateTime = DateTime.Now
        Dim con As DbConnection = Abrir()
        Try
            Using cmd As DbCommand = CrearComando(con, sql, tipo, dados)
                Dim adaptador As DbDataAdapter = ObtenerFabrica().CreateDataAdapter()
                adaptador.SelectCommand = cmd
                ' Fill adds its result to ds under the adapter's default table name; callers that
                ' start from an empty DataSet read it as Tables(0).
                adaptador.Fill(ds)
            End Using
        Finally
            ' Runs even when the command throws, so a connection opened only for this call is not
            ' left open.
            Liberar(con)
        End Try
        ' Reached only on success: a failing command propagates its exception and writes no log
        ' entry.
        Registrar(sql, dados, inicio)
    End Sub

    ''' <summary>
    ''' parametros must be Nothing or a CmdParameter array, since CType throws InvalidCastException
    ''' for anything else; Nothing becomes an empty list in Filtrar.
    ''' </summary>
    Public Sub ExecuteQuery(ByVal ds As DataSet, ByVal sql As String, Optional ByVal tipo As CommandType = CommandType.Text, Optional ByVal parametros As Object = Nothing) Implements IDataBase.ExecuteQuery
        ExecuteQuery(ds, sql, tipo, CType(parametros, CmdParameter()))
    End Sub

    Public Function ExecuteNonQuery(ByVal sql As String, ByVal tipo As CommandType, ByVal ParamArray parametros() As CmdParameter) As Integer Implements IDataBase.ExecuteNonQuery
        Dim dados As CmdParameter() = Filtrar(parametros)
        Dim inicio As DateTime = DateTime.Now
        Dim con As DbConnection = Abrir()
        Try
            Using cmd As DbCommand = CrearComando(con, sql, tipo, dados)
                ' Assigning to the function name sets the return value, so the row count survives
                ' the Using and Finally blocks.
                ExecuteNonQuery = cmd.ExecuteNonQuery()
            End Using
        Finally
            Liberar(con)
        End Try
        Registrar(sql, dados, inicio)
    End Function

    Public Function ExecuteScalar(ByVal sql As String, ByVal tipo As CommandType, ByVal ParamArray parametros() As CmdParameter) As Object Implements IDataBase.ExecuteScalar
        Dim dados As CmdParameter() = Filtrar(parametros)
        Dim inicio As DateTime = DateTime.Now
        Dim con As DbConnection = Abrir()
        Try
            Using cmd As DbCommand = CrearComando(con, sql, tipo, dados)
                ' ExecuteScalar gives the first column of the first row, or Nothing when the query
                ' returns no rows.
                ExecuteScalar = cmd.ExecuteScalar()
            End Using
        Finally
            Liberar(con)
        End Try
        Registrar(sql, dados, inicio)
    End Function

    Public Sub ExecuteCommand(ByVal sql As String, ByVal tipo As CommandType, ByVal ParamArray parametros() As CmdParameter) Implements IDataBase.ExecuteCommand
        ExecuteNonQuery(sql, tipo, parametros)
    End Sub

    Public Sub BeginTran() Implements IDataBase.BeginTran
        ' A second BeginTran while one is open is ignored; there is no nesting, so one CommitTran
        ' or RollbackTran ends it all.
        If transaccion IsNot Nothing Then
            Return
        End If
        ' transaccion is still Nothing here, so Abrir opens a fresh connection, and every later
        ' call reuses it until the transaction ends.
        conexion = Abrir()
        transaccion = conexion.BeginTransaction()
    End Sub

    Public Sub CommitTran() Implements IDataBase.CommitTran
        If transaccion Is Nothing Then
            Return
        End If
        transaccion.Commit()
        ' Drops the transaction and its connection, so the next call outside a transaction opens a
        ' new connection.
        Terminar()
    End Sub

    Public Sub RollbackTran() Implements IDataBase.RollbackTran
        If transaccion Is Nothing Then
            Return
        End If
        transaccion.Rollback()
        Terminar()
    End Sub

    Public Sub Close() Implements IDataBase.Close
        ' Outside a transaction both fields are Nothing and nothing happens, because each call has
        ' already released its own connection.
        Terminar()
    End Sub

    ''' <summary>Drops the transaction (a pending one is rolled back by the provider) and its connection.</summary>
    Private Sub Terminar()
        If transaccion IsNot Nothing Then
            transaccion.Dispose()
            transaccion = Nothing
        End If
        If conexion IsNot Nothing Then
            conexion.Dispose()
            conexion = Nothing
        End If
    End Sub

End Class
