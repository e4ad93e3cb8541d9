''' <summary>
''' Access to the database named by the connection string "Audap". Without a transaction each call
''' opens and releases its own connection; between BeginTran and CommitTran/RollbackTran every call
''' runs on the transaction's connection.
''' </summary>
Public Interface IDataBase

    ''' <summary>Fills ds with the rows of the query (its first table, as a data adapter does).</summary>
    Sub ExecuteQuery(ByVal ds As System.Data.DataSet, ByVal sql As String, ByVal tipo As System.Data.CommandType, ByVal ParamArray parametros() As CmdParameter)

    ''' <summary>The same, where the caller leaves the command type out: it is Text.</summary>
    Sub ExecuteQuery(ByVal ds As System.Data.DataSet, ByVal sql As String, Optional ByVal tipo As System.Data.CommandType = System.Data.CommandType.Text, Optional ByVal parametros As Object = Nothing)

    ''' <summary>Runs the command and returns the rows it affected.</summary>
    Function ExecuteNonQuery(ByVal sql As String, ByVal tipo As System.Data.CommandType, ByVal ParamArray parametros() As CmdParameter) As Integer

    ''' <summary>Runs the command and returns the first column of the first row, Nothing if there is none.</summary>
    Function ExecuteScalar(ByVal sql As String, ByVal tipo As System.Data.CommandType, ByVal ParamArray parametros() As CmdParameter) As Object

    ''' <summary>Runs the command; its result is not read.</summary>
    Sub ExecuteCommand(ByVal sql As String, ByVal tipo As System.Data.CommandType, ByVal ParamArray parametros() As CmdParameter)

    Sub BeginTran()

    Sub CommitTran()

    ''' <summary>Undoes the open transaction; with none open it does nothing.</summary>
    Sub RollbackTran()

    ''' <summary>Releases the connection (rolling back a transaction left open); calling it again does nothing.</summary>
    Sub Close()

End Interface
