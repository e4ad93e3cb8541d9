' Reads and writes the validation record of an audit finding in the ValidacionHallazgoAuditoria
' table. Both methods get the database service from LocalizadorAccesoDatos and run parameterized
' SQL text through it. The save method inserts or updates by finding id, so it keeps at most one
' record per finding.
Imports Com.Alvozo.AccesoDatos
Imports System.Data
Imports System.Data.OleDb


Namespace audEjecutarAuditoria

Public Class audDaoValidacionHallazgo


    ''' <summary>
    ''' Returns every validation row for the finding. A finding with no validation yields a DataSet
    ''' whose result has no rows. The idReferencia argument plays no part in the query.
    ''' </summary>
    Public Function ConsultarvalidacionHallazgo(ByVal idHallazgo As Integer,
                                  Optional ByVal idReferencia As String = "") As DataSet

        Dim dataBase As IDataBase =
           LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String

        sql = " SELECT idValidacion, " &
               " idHallazgo, " &
               " fechavalidacion, " &
               " idResultadoValidacion, " &
               " observacionResultado, " &
               " idcargo, " &
               " idFuncionario " &
           " FROM ValidacionHallazgoAuditoria " &
           " WHERE idHallazgo=@idHallazgo "

        Dim resultado As New DataSet
        ' VB array bounds are inclusive, so (0) makes a one-element array that holds the single
        ' @idHallazgo parameter.
        Dim [paramArray](0) As CmdParameter
        [paramArray](0) = New CmdParameter("@idHallazgo", idHallazgo)
        ' ExecuteQuery fills the new DataSet, which is returned as is.
        dataBase.ExecuteQuery(resultado, sql, CommandType.Text, [paramArray])
        Return resultado
    End Function


    Public Function GuardarValidacionHallazgoAuditoria(ByVal idHallazgo As Integer,
                                                       ByVal fechavalidacion As Date,
                                                       ByVal idResultadoValidacion As String,
                                                       ByVal observacionResultado As String,
                                                       ByVal idcargo As Integer,
                                                       ByVal idFuncionario As Integer) As Integer

        Dim dataBase As IDataBase =
            LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' Upsert keyed on idHallazgo: if no row exists for the finding, one is inserted; otherwise
        ' the UPDATE overwrites all other columns on the matching rows.
        Dim preSql As String =
            " IF NOT EXISTS (" &
            "  SELECT TOP 1 1 " &
            "  FROM ValidacionHallazgoAuditoria " &
            "  WHERE idHallazgo=@idHallazgo " &
            "  ) " &
            "  INSERT INTO ValidacionHallazgoAuditoria " &
            "  (idHallazgo,fechavalidacion,idResultadoValidacion,observacionResultado,idcargo,idFuncionario) " &
            "  VALUES " &
            "  (@idHallazgo,@fechavalidacion,@idResultadoValidacion,@observacionResultado,@idcargo,@idFuncionario) " &
            "  ELSE " &
            "  UPDATE ValidacionHallazgoAuditoria " &
            "  SET fechavalidacion= @fechavalidacion, " &
            "  idResultadoValidacion= @idResultadoValidacion, " &
            "  observacionResultado= @observacionResultado, " &
            "  idcargo=@idcargo , " &
            "  idFuncionario= @idFuncionario " &
            "  WHERE idHallazgo=@idHallazgo "

        Try

            Dim parameter(5) As CmdParameter

            parameter(0) = New CmdParameter("@idHallazgo ", idHallazgo)
            ' Rebuilds the date from year, month and day alone, so a value at 15:30 on a given day
            ' is stored as midnight of that day.
            parameter(1) = New CmdParameter("@fechavalidacion", New Date(Year(fechavalidacion), Month(fechavalidacion), Microsoft.VisualBasic.DateAndTime.Day(fechavalidacion)))
            parameter(2) = New CmdParameter("@idResultadoValidacion", idResultadoValidacion)
            parameter(3) = New CmdParameter("@observacionResultado", observacionResultado)
            parameter(4) = New CmdParameter("@idcargo", idcargo)
            parameter(5) = New CmdParameter("@idFuncionario", idFuncionario)

            ' Returns the integer that ExecuteNonQuery gives for the statement.
            Return dataBase.ExecuteNonQuery(preSql, CommandType.Text, parameter)

        Catch ex As Exception

            ' Any exception, whether from building parameters or from the database, is reported
            ' only as -1.
            Return -1

        Finally

            ' Runs on both the success and failure paths, so the connection is closed after every
            ' save.
            dataBase.Close()

        End Try

    End Function

End Class

End Namespace
